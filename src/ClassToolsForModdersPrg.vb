''' <summary>
''' Owns one instance of each modder tool, builds their selector tiles and routes a tile click to
''' the matching tool. Every tile's BSelectorClicked is wired to one shared handler, and each call
''' to GetMainMenuButtons makes fresh tiles with their own subscriptions. The list order is file
''' manager, UV viewer, model viewer, texture manager, then map editor helper. On a click, a free
''' license only gets the Pro-only notice and nothing else changes. Otherwise the chosen type is
''' stored in MyData.Mods.CurrentModType before the tool's Start runs, and a type with no case is
''' reported through ShowError.
''' </summary>
Public Class ClassToolsForModdersPrg
    Public UVViewer As New ClassUVViewerModderToolMainPrg
    Public TextureManager As New ClassTextureManagerToolMainPrg
    Public SCSFileManager As New ClassToolSCSFileManagerPrg
    Public ModelViewer As New ClassToolSCSModelViewerPrg
    Public MapEditorHelper As New ClassMapEditorHelperPrg

    '==========
    'Main Menu
    '==========

    Private Sub ModTypeChosen_EventHandler(TempModType As ClassDataMods.EModType)
        ModTypeChosen(TempModType)
    End Sub

    Public Function GetMainMenuButtons() As List(Of MyControlModOrToolSelector)
        Dim MyButtons As New List(Of MyControlModOrToolSelector)
        Dim MyButton As MyControlModOrToolSelector = Nothing

        MyButton = SCSFileManager.GetMenuButton()
        AddHandler MyButton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        MyButtons.Add(MyButton)

        MyButton = UVViewer.GetMenuButton()
        AddHandler MyButton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        MyButtons.Add(MyButton)

        MyButton = ModelViewer.GetMenuButton()
        AddHandler MyButton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        MyButtons.Add(MyButton)

        MyButton = TextureManager.GetMenuButton()
        AddHandler MyButton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        MyButtons.Add(MyButton)

        MyButton = MapEditorHelper.GetMenuButton()
        AddHandler MyButton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        MyButtons.Add(MyButton)

        Return MyButtons
    End Function

    Private Sub ModTypeChosen(TempModType As ClassDataMods.EModType)
        If MyData.Config.SoftwareLicense = ClassConfig.ESoftwareLicense.Free Then
            MyLibs.License.ShowOnlyAvailableInPro()
            Exit Sub
        End If

        MyData.Mods.CurrentModType = TempModType

        Select Case MyData.Mods.CurrentModType
            Case ClassDataMods.EModType.UVViewer
                UVViewer.Start()

            Case ClassDataMods.EModType.TextureManager
                TextureManager.Start()

            Case ClassDataMods.EModType.SCSFileManager
                SCSFileManager.Start()

            Case ClassDataMods.EModType.ModelViewer
                ModelViewer.Start()

            Case ClassDataMods.EModType.MapEditorHelper
                MapEditorHelper.Start()

            Case Else
                MyLibs.UI.ShowError("ModTypeChosen_Delegate: Unknown Chosen Mod Type: " & MyData.Mods.CurrentModType.ToString() & "This should never happen.")
        End Select
    End Sub

End Class
