''' <summary>
''' Holds one controller for each mod type and builds the mods main menu from them. Each menu
''' button's selector click goes through ModTypeChosen, which records the chosen type in MyData and
''' then starts the matching controller.
''' </summary>
Public Class ClassModsPrg

    Public AITrailersPaintJobs As New ClassAITrailersPaintJobsPrg
    Public Drivers As New ClassDriversModMainPrg
    Public Economy As New ClassEconomyModPrg
    Public NewProfile As New ClassNewProfileModMainPrg
    Public UI As New ClassUIModMainPrg
    Public CompanyLogo As New ClassCompanyLogoMainPrg

    Private Sub ModTypeChosen_EventHandler(ByVal TempModType As ClassDataMods.EModType)
        ModTypeChosen(TempModType)
    End Sub

    ''' <summary>
    ''' Buttons are added in a fixed order: new profile, economy, company logo, AI trailer paint
    ''' jobs, UI, drivers. The same handler is attached to each one, and it receives the button's
    ''' mod type.
    ''' </summary>
    Public Function GetMainMenuButtons() As List(Of MyControlModOrToolSelector)
        Dim TempButtons As New List(Of MyControlModOrToolSelector)
        Dim TempButton As MyControlModOrToolSelector = Nothing

        TempButton = NewProfile.GetMenuButton
        AddHandler TempButton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        TempButtons.Add(TempButton)

        TempButton = Economy.GetMenuButton
        AddHandler TempButton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        TempButtons.Add(TempButton)

        TempButton = CompanyLogo.GetMenuButton
        AddHandler TempButton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        TempButtons.Add(TempButton)

        TempButton = AITrailersPaintJobs.GetMenuButton
        AddHandler TempButton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        TempButtons.Add(TempButton)

        TempButton = UI.GetMenuButton
        AddHandler TempButton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        TempButtons.Add(TempButton)

        TempButton = Drivers.GetMenuButton
        AddHandler TempButton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        TempButtons.Add(TempButton)

        Return TempButtons
    End Function

    ''' <summary>
    ''' The chosen type is stored in shared data before the controller starts. A type with no case
    ''' here, such as MapEditorHelper or ModelViewer, only produces an error message.
    ''' </summary>
    Private Sub ModTypeChosen(ByVal TempModType As ClassDataMods.EModType)
        MyData.Mods.CurrentModType = TempModType
        Select Case MyData.Mods.CurrentModType
            Case ClassDataMods.EModType.Drivers
                Drivers.Start()
            Case ClassDataMods.EModType.Economy
                Economy.Start()
            Case ClassDataMods.EModType.NewProfileMoneyXP
                NewProfile.Start()
            Case ClassDataMods.EModType.UI
                UI.Start()
            Case ClassDataMods.EModType.MyCompanyLogo
                CompanyLogo.Start()
            Case ClassDataMods.EModType.AITrailersPaintJobs
                AITrailersPaintJobs.Start()
            Case Else
                MyLibs.UI.ShowError("ModTypeChosen_Delegate: Unknown Chosen Mod Type: " & MyData.Mods.CurrentModType.ToString)
        End Select
    End Sub

End Class
