Public Class ClassGetKnownItemsPrg
    'This class will add the taget information to the config file.

#Region "Menu Button"
    ''' <summary>
    ''' One button is shared by every Start call. Start subscribes it and a click unsubscribes it,
    ''' which keeps one handler per shown control.
    ''' </summary>
    Private MenuButton As New MyControlMenuButton("Mods &Menu", Nothing) With {.Dock = DockStyle.Right}
    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        'Unsubscribe to the event.
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler

        'Show the mods menu.
        MyLibs.UI.ReturnToModsMenu()
    End Sub
#End Region

    ''' <summary>
    ''' An empty string from GameFolder means the game folder was not found, and then no control is
    ''' shown.
    ''' </summary>
    Public Sub Start()
        ' Start by checking if the game folder exists.
        If Not MyData.SCS.GameFolder(ClassSCS.EGame.NotSet, True) = "" Then

            'Subscribe to menu button event handler.
            AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
            Dim TempControl As New MyControlDeveloperGetKnownItems
            'Show the control.
            MyLibs.UI.ShowControl(TempControl, MenuButton)

        Else
            'The game folder does not exist.

            'Inform the user where that game folder should be.
            MsgBox("Game folder not found: " + MyData.SCS.DataFolder(ClassSCS.EGame.NotSet, True))

        End If
    End Sub

    ''' <summary>
    ''' Each call builds a new selector with this type's EModType.
    ''' </summary>
    Public Function GetMenuButton() As MyControlModOrToolSelector
        'This will return the mod & tool selector for the menu.

        Return New MyControlModOrToolSelector("Get Known Items", "Get the known items in SCS base files.", ClassDataMods.EModType.GetKnownItems, MyLibs.SourceFiles.GetResource("DeveloperIcon"))
    End Function
End Class
