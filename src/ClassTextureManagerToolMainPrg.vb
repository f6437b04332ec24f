''' <summary>
''' Entry point of the Texture Manager tool. On the first Start only, guarded by Initialised, it
''' creates the three child tool objects, so later visits reuse the same objects and whatever state
''' they hold. Those fields stay Nothing until Start has run at least once. Each Start then hooks
''' the Mods menu button and shows the Texture Manager menu control. ShowMenu simply re-runs Start,
''' and GetMenuButton supplies the tile shown in the mods list.
''' </summary>
Public Class ClassTextureManagerToolMainPrg
    'First call
    Private Initialised As Boolean = False

    'Child classes for the mod programs
    Public ConvertImagesToDDS As ClassTextureManagerToolConvertImageFilesToDDSPrg = Nothing
    Public ConvertDDSToImages As ClassTextureManagerToolConvertDDSFilesToImagesPrg = Nothing
    Public TobjCreator As ClassTextureManagerToolTobjCreatorPrg = Nothing

    'The menu button
    Private MenuButton As New MyControlMenuButton("Mods &Menu", Nothing) With {.Dock = DockStyle.Right}

    'Return to the menu
    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToModsMenu()
    End Sub

    Public Sub Start()
        If Not Initialised Then
            Initialised = True

            ConvertImagesToDDS = New ClassTextureManagerToolConvertImageFilesToDDSPrg
            ConvertDDSToImages = New ClassTextureManagerToolConvertDDSFilesToImagesPrg
            TobjCreator = New ClassTextureManagerToolTobjCreatorPrg
        End If

        AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        MyLibs.UI.ShowControl(New MyControlToolTextureManagerMenu, MenuButton)
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("Texture Manager", "Convert and manage image and tobj files.", ClassDataMods.EModType.TextureManager, MyLibs.SourceFiles.GetResource("TextureManagerToolIcon"))
    End Function

    Public Sub ShowMenu()
        Start()
    End Sub
End Class
