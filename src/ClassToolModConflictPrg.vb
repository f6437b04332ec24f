''' <summary>
''' Shows the mod conflict screen with a button back to the Mods menu. Start adds the click handler
''' each time, and the handler removes itself when clicked. GetMenuButton builds the tile that lists
''' the tool.
''' </summary>
Public Class ClassToolModConflictPrg
    'The menu button
    Private MenuButton As New MyControlMenuButton("Mods &Menu", Nothing) With {.Dock = DockStyle.Right}

    'Return to the menu
    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToModsMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        MyLibs.UI.ShowControl(New MyControlToolModConflict, MenuButton)
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("Mod Conflicts", "Find mods that use the same files.", ClassDataMods.EModType.ModConflict, MyLibs.SourceFiles.GetResource("ModConflictIcon"))
    End Function
End Class
