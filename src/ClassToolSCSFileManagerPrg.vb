''' <summary>
''' Hub of the SCS Files Manager. Its four child tool objects are created together with this object,
''' so they exist before Start is called, unlike the Texture Manager's lazy setup. Start hooks the
''' Mods menu button and shows the SCS Files Manager menu, and ShowMenu simply re-runs Start.
''' GetMenuButton supplies the tile in the mods list.
''' </summary>
Public Class ClassToolSCSFileManagerPrg
    'Child classes for the mod programs
    Public ExtractSCSFiles As New ClassToolSCSFileManagerExtractSCSFilesPrg
    Public ExtractOneSCSFile As New ClassToolSCSFileManagerExtractOneSCSFilePrg
    Public Convert3DFile As New ClassToolSCSFileManagerConvert3DFilePrg
    Public ConvertFolder As New ClassToolSCSFileManagerConvertFolderPrg

    'The menu button
    Private MenuButton As New MyControlMenuButton("Mods &Menu", Nothing) With {.Dock = DockStyle.Right}

    'Return to the menu
    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToModsMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        MyLibs.UI.ShowControl(New MyControlToolSCSFilesManagerMenu, MenuButton)
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("SCS Files Manager", "Manage SCS base and 3D model files.", ClassDataMods.EModType.SCSFileManager, MyLibs.SourceFiles.GetResource("SCSFileManagerToolIcon"))
    End Function

    Public Sub ShowMenu()
        Start()
    End Sub
End Class
