''' <summary>
''' Opens the console tool only when MyData.SCS.DataFolder returns a non-empty path for
''' EGame.NotSet; otherwise it reports the missing folder in a message box. Start adds the click
''' handler on each opening, and the handler removes itself when it returns to the Mods menu.
''' GetMenuButton builds the tile.
''' </summary>
Public Class ClassToolConsolePrg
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
            MyLibs.UI.ShowControl(New MyControlToolConsole, MenuButton)
        Else
            MsgBox("Data folder not found: " & MyData.SCS.DataFolder(ClassSCS.EGame.NotSet, True))
        End If
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("Console", "Toggle in-game Console, MiniCon. Use '#' in the game to show/hide.", ClassDataMods.EModType.Console, MyLibs.SourceFiles.GetResource("ConsoleIcon"))
    End Function
End Class
