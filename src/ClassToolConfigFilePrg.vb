''' <summary>
''' Opens the config file tool only when MyData.SCS.DataFolder returns a non-empty path for
''' EGame.NotSet; otherwise it shows a message box. Start adds the click handler each time the
''' screen opens, and the handler removes itself before returning to the Mods menu. GetMenuButton
''' supplies the tile.
''' </summary>
Public Class ClassToolConfigFilePrg
    'The menu button
    Private MenuButton As New MyControlMenuButton("Mods &Menu", Nothing) With {.Dock = DockStyle.Right}

    'Return to the menu
    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToModsMenu()
    End Sub

    Public Sub Start()
        If MyData.SCS.DataFolder(ClassSCS.EGame.NotSet, True) <> "" Then
            AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
            MyLibs.UI.ShowControl(New MyControlToolConfigFile, MenuButton)
        Else
            MsgBox("Data folder not found: " & MyData.SCS.DataFolder(ClassSCS.EGame.NotSet, True))
        End If
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("Config File", "Modify misc. settings of the Config file.", ClassDataMods.EModType.ConfigFile, MyLibs.SourceFiles.GetResource("ConfigFileIcon"))
    End Function
End Class
