''' <summary>
''' Shows the drivers-manager control with a button that returns to the drivers mod menu. Add and
''' remove requests for mods go straight to the shared mod list in MyData. Requests to add, remove
''' or reorder drivers go to the given mod object. Start attaches the button handler and a click
''' detaches it, so each Start is paired with one return.
''' </summary>
Public Class ClassDriversModDriversManagerPrg

    Private MenuButton As New MyControlMenuButton("Drivers &Menu", Nothing) With {.Dock = DockStyle.Right}

    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        ' The handler detaches itself before navigating, so the next Start attaches exactly one
        ' handler instead of stacking a second one on the same button.
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToDriversModMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        Dim TempControl As New MyControlModDriverDriversManager
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

    Public Sub AddMod(ByRef TempMod As ClassDataModsDriversMod)
        MyData.Mods.Drivers.AllMods.AddMod(TempMod)
    End Sub

    Public Sub RemoveMod(ByRef TempMod As ClassDataModsDriversMod)
        MyData.Mods.Drivers.AllMods.RemoveMod(TempMod)
    End Sub

    Public Sub AddDriverToMod(ByRef TempDriver As ClassDataModsDriversDriver, ByRef TempMod As ClassDataModsDriversMod)
        TempMod.AddDriver(TempDriver)
    End Sub

    Public Sub RemoveDriverFromMod(ByRef TempDriver As ClassDataModsDriversDriver, ByRef TempMod As ClassDataModsDriversMod)
        TempMod.RemoveDriver(TempDriver)
    End Sub

    Public Sub ReorderDrivers(ByRef TempDrivers As List(Of ClassDataModsDriversDriver), ByRef TempMod As ClassDataModsDriversMod)
        TempMod.ReorderDrivers(TempDrivers)
    End Sub

End Class
