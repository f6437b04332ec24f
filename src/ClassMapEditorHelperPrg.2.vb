''' <summary>
''' Drives the map editor helper tool. Start shows its control, GetMenuButton supplies its mods-menu
''' entry, and StartPacking builds a mod from map sectors changed in the editor. GenerateBaseContent
''' loads the game's base.scs archive, compares each sector file in the editor map folder with the
''' archived copy, and copies only new or changed files into the working folder. StartPacking then
''' adds mod info files, sends the result to the game unless cancelled, and deletes the working
''' folder. Packer holds the separate packing screen.
''' </summary>
Public Class ClassMapEditorHelperPrg

    Public Packer As New ClassMapEditorHelperPackerPrg
    Private MenuButton As New MyControlMenuButton("Mods &Menu", Nothing) With {.Dock = DockStyle.Right}

    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToModsMenu()
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("Map Editor Helper", "Transfer data from the editor to the game.", ClassDataMods.EModType.MapEditorHelper, MyLibs.SourceFiles.GetResource("MapEditorHelperIcon"))
    End Function

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        Dim TempControl As New MyControlToolMapEditorHelper
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

    ''' <summary>
    ''' ShowMenu simply runs Start.
    ''' </summary>
    Public Sub ShowMenu()
        Start()
    End Sub

    Public Sub StartPacking(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, Optional ByVal TempBasePath As String = "")
        MyLibs.UI.StartWorkingPanel(1, True, Nothing, True)
        If TempBasePath = "" Then : TempBasePath = MyData.ToolsForModders.MapEditorHelper.BasePath
        End If
        ' The folder is created up front because mod info files are written here even when no
        ' sector has changed.
        If Not IO.Directory.Exists(TempBasePath) Then : IO.Directory.CreateDirectory(TempBasePath)
        End If
        GenerateBaseContent(TempModInfo, TempGame, TempBasePath)
        TempModInfo.GenerateBaseFiles(TempBasePath)
        If Not MyLibs.UI.WorkCanceled Then
            '----------------------------------------
            'Send to game
            TempModInfo.SendModToGame(TempBasePath, TempGame)
            MyLibs.UI.IncreaseWorkProgressValue(1)
        End If
        If IO.Directory.Exists(TempBasePath) Then
            Try
                MyLibs.Files.DeleteDirectoryAndItsContents(TempBasePath, False)
            Catch ex As Exception
                MsgBox("Could not erase folder: " & TempBasePath & " please try to manually deleting it or rebooting the computer." & vbNewLine & "Error: " & ex.Message)
                End
            End Try
        End If
        MyLibs.UI.EndWorkingPanel()
    End Sub

    Public Sub GenerateBaseContent(ByRef TempModInfo As ClassModInfo, ByVal TempGame As ClassSCS.EGame, ByVal TempBasePath As String)
        ' Every path here uses EGame.NotSet rather than TempGame, and the method uses TempGame
        ' nowhere else.
        If IO.File.Exists(MyData.SCS.GameFolder(ClassSCS.EGame.NotSet, True) & "base.scs") Then
            MyData.SCS.BaseFiles.GetSCSBaseFile(MyData.SCS.GameFolder(ClassSCS.EGame.NotSet, True) & "base.scs")
            MyLibs.UI.IncreaseWorkProgressValue(1)
        Else
            ' A missing archive only shows an error. It doesn't stop the scan below.
            MyLibs.UI.ShowError("ClassMapEditorHelperPrg.GenerateBaseContent: The file base.scs could not be found in" & vbNewLine & MyData.SCS.GameFolder(ClassSCS.EGame.NotSet, True))
        End If
        If Not MyLibs.UI.WorkCanceled Then
            Dim ModifiedMapSectorFiles As New List(Of String)
            ' Lists the editor's sector folder under base\map in the game folder, using backslash
            ' paths on disk.
            Dim AllMapSectorFiles As List(Of String) = IO.Directory.GetFiles(MyData.SCS.GameFolder(ClassSCS.EGame.NotSet, True) & "base\map\" & MyData.SCS.MapEditFolder(ClassSCS.EGame.NotSet, True)).ToList
            MyLibs.UI.SetWorkingPanelText("Identifying modified map sectors...")
            For Each MapSectorFile In AllMapSectorFiles
                Dim TempSectorName As String = "map/" & MyData.SCS.MapEditFolder(ClassSCS.EGame.NotSet, True) & "/" & MyLibs.Files.GetFileNoPath(MapSectorFile)
                Dim BaseFileEntry As ClassSCSBaseEntry = MyData.SCS.BaseFiles.GetEntry(TempSectorName)
                ' A sector with no archive entry is new and is always included. A sector that has
                ' an entry is included only when its bytes differ from the extracted data.
                If Not BaseFileEntry Is Nothing Then
                    If Not BaseFileEntry.IsExtractedDataTheSameAs(IO.File.ReadAllBytes(MapSectorFile)) Then
                        ModifiedMapSectorFiles.Add(MapSectorFile)
                    End If
                Else
                    ModifiedMapSectorFiles.Add(MapSectorFile)
                End If
                ' Cancelling stops the scan early, but the sectors found so far are still copied
                ' below.
                If MyLibs.UI.WorkCanceled Then : Exit For
                End If
            Next
            If ModifiedMapSectorFiles.Count > 0 Then
                If Not IO.Directory.Exists(TempBasePath & "map\" & MyData.SCS.MapEditFolder(ClassSCS.EGame.NotSet, True)) Then
                    IO.Directory.CreateDirectory(TempBasePath & "map\" & MyData.SCS.MapEditFolder(ClassSCS.EGame.NotSet, True))
                End If
                For Each ModifiedMapSectorFile In ModifiedMapSectorFiles
                    Dim TempFileName As String = MyLibs.Files.GetFileNoPath(ModifiedMapSectorFile)
                    ' File.Copy is called without overwrite, so a file with the same name already
                    ' in the target folder raises an error.
                    IO.File.Copy(ModifiedMapSectorFile, TempBasePath & "map\" & MyData.SCS.MapEditFolder(ClassSCS.EGame.NotSet, True) & "\" & TempFileName)
                Next
            End If
        End If
    End Sub

End Class
