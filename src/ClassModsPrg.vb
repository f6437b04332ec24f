''' <summary>
''' The classes that declaring instances of this objecte are under the namespace "LordeTra"
''' </summary>
''' <remarks></remarks>
''' <summary>
''' Holds one long-lived controller per mod type. Each controller keeps its own back button, so
''' these instances must persist between visits.
''' </summary>
Public Class ClassModsPrg
    Public AITrailersPaintJobs As New ClassAITrailersPaintJobsPrg
    Public Drivers As New ClassDriversModMainPrg
    Public Economy As New ClassEconomyModPrg
    Public NewProfile As New ClassNewProfileModMainPrg
    Public UI As New ClassUIModMainPrg
    Public CompanyLogo As New ClassCompanyLogoMainPrg

    ''' <summary>
    ''' The event handler that runs the function for when a mod type is chosen.
    ''' </summary>
    ''' <param name="TempModType">The mod type chosen</param>
    ''' <remarks></remarks>
    Private Sub ModTypeChosen_EventHandler(TempModType As ClassDataMods.EModType)
        ModTypeChosen(TempModType)
    End Sub

    ''' <summary>
    ''' All the buttons that will be used to enter the Mods Menu.
    ''' </summary>
    ''' <returns>The List of the buttons that will appear on the Mods Menu</returns>
    ''' <remarks></remarks>
    Public Function GetMainMenuButtons() As List(Of MyControlModOrToolSelector)
        ' List order is the order the selectors are added, starting with the new profile mod.
        Dim Returner As New List(Of MyControlModOrToolSelector)
        Dim tempModOrToolSelector As MyControlModOrToolSelector = Nothing

        ' Each call creates new selectors and attaches a handler to each. Earlier selectors
        ' keep their own handlers.
        tempModOrToolSelector = NewProfile.GetMenuButton
        ' All selectors share one handler. The mod type they pass decides which screen opens.
        AddHandler tempModOrToolSelector.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        Returner.Add(tempModOrToolSelector)

        tempModOrToolSelector = Economy.GetMenuButton
        AddHandler tempModOrToolSelector.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        Returner.Add(tempModOrToolSelector)

        tempModOrToolSelector = CompanyLogo.GetMenuButton
        AddHandler tempModOrToolSelector.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        Returner.Add(tempModOrToolSelector)

        tempModOrToolSelector = AITrailersPaintJobs.GetMenuButton
        AddHandler tempModOrToolSelector.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        Returner.Add(tempModOrToolSelector)

        tempModOrToolSelector = UI.GetMenuButton
        AddHandler tempModOrToolSelector.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        Returner.Add(tempModOrToolSelector)

        tempModOrToolSelector = Drivers.GetMenuButton
        AddHandler tempModOrToolSelector.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        Returner.Add(tempModOrToolSelector)

        Return Returner
    End Function

    ''' <summary>
    ''' The function that runs after choosing a mod type.
    ''' </summary>
    ''' <param name="TempModType">The mod type chosen</param>
    ''' <remarks></remarks>
    Private Sub ModTypeChosen(TempModType As ClassDataMods.EModType)
        ' Stored before dispatch so the screen being started can read the current type.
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
            ' Any other type, such as MapEditorHelper, ModelViewer or RGBValueConverter, shows
            ' an error and starts nothing.
            Case Else
                MyLibs.UI.ShowError("ModTypeChosen_Delegate: Unknown Chosen Mod Type: " & MyData.Mods.CurrentModType.ToString)
        End Select
    End Sub
End Class
