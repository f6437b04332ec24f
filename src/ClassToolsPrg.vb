''' <summary>
''' Owns one instance of each general tool, builds their selector tiles and starts the matching tool
''' when a tile is clicked. Tiles are listed as console, config file, profile copy, multi-mod, then
''' mod conflict, all wired to one shared handler. Unlike the modder tools, a click has no license
''' check. The chosen type is stored in MyData.Mods.CurrentModType before Start runs. A type with no
''' case shows a message box, and End then terminates the whole application.
''' </summary>
Public Class ClassToolsPrg
    Public ProfileCopyMain As New ClassProfileCopyToolMainPrg
    Public MultiMod As New ClassMultiModMainPrg
    Public Console As New ClassToolConsolePrg
    Public ModConflict As New ClassToolModConflictPrg
    Public ConfigFile As New ClassToolConfigFilePrg

    '==========
    'Main Menu
    '==========

    Private Sub ModTypeChosen_EventHandler(TempModType As ClassDataMods.EModType)
        ModTypeChosen(TempModType)
    End Sub

    Public Function GetMainMenuButtons() As List(Of MyControlModOrToolSelector)
        Dim MyButtons As New List(Of MyControlModOrToolSelector)
        Dim MyButton As MyControlModOrToolSelector = Nothing

        MyButton = Console.GetMenuButton()
        AddHandler MyButton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        MyButtons.Add(MyButton)

        MyButton = ConfigFile.GetMenuButton()
        AddHandler MyButton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        MyButtons.Add(MyButton)

        MyButton = ProfileCopyMain.GetMenuButton()
        AddHandler MyButton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        MyButtons.Add(MyButton)

        MyButton = MultiMod.GetMenuButton()
        AddHandler MyButton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        MyButtons.Add(MyButton)

        MyButton = ModConflict.GetMenuButton()
        AddHandler MyButton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        MyButtons.Add(MyButton)

        Return MyButtons
    End Function

    Private Sub ModTypeChosen(TempModType As ClassDataMods.EModType)
        MyData.Mods.CurrentModType = TempModType

        Select Case MyData.Mods.CurrentModType
            Case ClassDataMods.EModType.Console
                Console.Start()

            Case ClassDataMods.EModType.ProfileCopyTool
                ProfileCopyMain.Start()

            Case ClassDataMods.EModType.MultiMod
                MultiMod.Start()

            Case ClassDataMods.EModType.ModConflict
                ModConflict.Start()

            Case ClassDataMods.EModType.ConfigFile
                ConfigFile.Start()

            Case Else
                MsgBox("ModTypeChosen_Delegate: Unknown Chosen Mod Type: " & MyData.Mods.CurrentModType.ToString())
                End
        End Select
    End Sub
End Class
