''' <summary>
''' Shows the libraries-manager control with a button back to the drivers mod menu. Add and remove
''' requests for libraries go straight to the shared library list in MyData. Requests to add, remove
''' or reorder drivers go to the given library object. Start attaches the button handler and a click
''' detaches it again.
''' </summary>
Public Class ClassDriversModLibrariesManagerPrg

    Private MenuButton As New MyControlMenuButton("Drivers &Menu", Nothing) With {.Dock = DockStyle.Right}

    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        ' Unhooking here keeps the field's button at one handler no matter how many times Start
        ' runs.
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToDriversModMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        Dim TempControl As New MyControlModDriverLibrariesManager
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

    ''' <summary>
    ''' Libraries are taken ByVal, so only the reference is forwarded to the shared list. Nothing
    ''' about the library is checked here.
    ''' </summary>
    Public Sub AddLibrary(ByVal TempLibrary As ClassDataModsDriversLibrary)
        MyData.Mods.Drivers.AllLibraries.AddLibrary(TempLibrary)
    End Sub

    Public Sub RemoveLibrary(ByVal TempLibrary As ClassDataModsDriversLibrary)
        MyData.Mods.Drivers.AllLibraries.RemoveLibrary(TempLibrary)
    End Sub

    Public Sub AddDriver(ByRef TempDriver As ClassDataModsDriversDriver, ByRef TempLibrary As ClassDataModsDriversLibrary)
        TempLibrary.AddDriver(TempDriver)
    End Sub

    Public Sub RemoveDriver(ByRef TempDriver As ClassDataModsDriversDriver, ByRef TempLibrary As ClassDataModsDriversLibrary)
        TempLibrary.RemoveDriver(TempDriver)
    End Sub

    Public Sub ReorderDrivers(ByRef TempDrivers As List(Of ClassDataModsDriversDriver), ByRef TempLibrary As ClassDataModsDriversLibrary)
        TempLibrary.ReorderDrivers(TempDrivers)
    End Sub

End Class
