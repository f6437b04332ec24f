''' <summary>
''' Entry point for the drivers mod area: Start shows a fresh drivers menu with a shared button back
''' to the mods menu. Each chosen option starts the libraries manager, the drivers manager or the
''' mod packer, and GetMenuButton builds the selector tile that leads here.
''' </summary>
Public Class ClassDriversModMainPrg
    Private Initialised As Boolean = False

    Public LibrariesManager As New ClassDriversModLibrariesManagerPrg
    Public DriversManager As New ClassDriversModDriversManagerPrg
    Public PackMod As New ClassDriversModPackModPrg
    Private MenuButton As MyControlMenuButton
    Public Sub New()
        MenuButton = New MyControlMenuButton("&Mods Menu") With {
            .Dock = DockStyle.Right
        }
    End Sub

    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        MyLibs.UI.ReturnToModsMenu()
    End Sub

    Public Sub MenuOptionSelected_EventHandler(ByVal TempMenuOption As MyControlMenuModDrivers.EMenuOptions)
        MenuOptionSelected(TempMenuOption)
    End Sub

    Public Sub Start()
        ' The menu button is created once in the constructor and reused, so its click handler is
        ' attached only on the first Start, which avoids stacking duplicate handlers.
        If Not Initialised Then
            AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
            Initialised = True
        End If

        ' A new menu control is made on every call, so it gets its own handler each time.
        Dim MenuData As New MyControlMenuModDrivers
        AddHandler MenuData.MenuOptionSelected, AddressOf MenuOptionSelected_EventHandler
        MyLibs.UI.ShowControl(MenuData, MenuButton)

    End Sub


    Public Function GetMenuButton() As MyControlModOrToolSelector
        Dim RetVal As MyControlModOrToolSelector

        RetVal = New MyControlModOrToolSelector("Drivers", "Modify your or other drivers photos and names.", ClassDataMods.EModType.Drivers, MyLibs.SourceFiles.GetResource("IconDriver"))

        Return RetVal
    End Function

    Public Sub ShowDriversModMenu()


        Start()
    End Sub


    ''' <summary>
    ''' Options other than the three listed do nothing.
    ''' </summary>
    Private Sub MenuOptionSelected(ByVal TempMenuOption As MyControlMenuModDrivers.EMenuOptions)
        Select Case TempMenuOption
            Case MyControlMenuModDrivers.EMenuOptions.ManageDriverLibraries
                LibrariesManager.Start()

            Case MyControlMenuModDrivers.EMenuOptions.ManageDriverMods
                DriversManager.Start()

            Case MyControlMenuModDrivers.EMenuOptions.PackMod
                PackMod.Start()
        End Select
    End Sub

End Class
