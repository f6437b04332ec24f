Public Class ClassDeveloperPrg
    Public GetKnownItems As ClassGetKnownItemsPrg = New ClassGetKnownItemsPrg

    Private Sub ModTypeChosen_EventHandler(ByVal TempModType As ClassDataMods.EModType)
        ModTypeChosen(TempModType)
    End Sub

    Public Function GetMainMenuButtons() As List(Of MyControlModOrToolSelector)
        'Call this sub to return the main menu buttons for the developer menu.

        'Create the list to return.
        Dim templist As New List(Of MyControlModOrToolSelector)
        Dim tempbutton As MyControlModOrToolSelector = Nothing

        'Add get known items button.
        tempbutton = GetKnownItems.GetMenuButton
        ' GetMenuButton returns a new selector on every call, so each call subscribes a fresh
        ' button.
        AddHandler tempbutton.BSelectorClicked, AddressOf ModTypeChosen_EventHandler
        templist.Add(tempbutton)

        Return templist
    End Function

    ''' <summary>
    ''' The Free license check runs before CurrentModType is set, so a refused choice leaves the
    ''' previous mod type unchanged.
    ''' </summary>
    Private Sub ModTypeChosen(ByVal TempModType As ClassDataMods.EModType)
        'This sub will handle when a mod type has been chose. 

        'Check if the licensing is available.
        If MyData.Config.SoftwareLicense = ClassConfig.ESoftwareLicense.Free Then
            'Only pro version is available.

            MyLibs.License.ShowOnlyAvailableInPro()
            Exit Sub

        End If

        'Set the current Mod Type.
        MyData.Mods.CurrentModType = TempModType

        'Start the mod type.
        Select Case MyData.Mods.CurrentModType
            Case ClassDataMods.EModType.GetKnownItems
                'Start the get known items to game data.
                GetKnownItems.Start()
            ' An unknown type only shows an error, and CurrentModType keeps the unknown value.
            Case Else
                'Mod Type not found.

                'This should never happen.
                MyLibs.UI.ShowError("ClassDeveloperPrg.ModTypeChosen: Unknown Chosen Mod Type: " + MyData.Mods.CurrentModType.ToString + "This should never happen.")

        End Select
    End Sub
End Class
