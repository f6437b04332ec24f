''' <summary>
''' Two controllers sit behind the drivers mod menu: one for the mods that hold drivers and one for
''' the driver libraries. Each controller creates its back button once, in its constructor. Start
''' attaches the click handler to that button and shows the editor control beside it. A click
''' detaches the handler again and returns to the drivers mod menu. The other methods forward
''' changes to the shared MyData.Mods.Drivers collections, or to the mod or library object passed
''' in.
''' </summary>
Public Class ClassDriversModDriversManagerPrg
    ''' <summary>
    ''' Menu Button to access the parent control to this one.
    ''' </summary>
    ''' <remarks></remarks>
    Private MenuButton As MyControlMenuButton

    Public Sub New()
        ' The button is built once per controller and reused by every Start, so its handlers build
        ' up unless they are removed.
        MenuButton = New MyControlMenuButton("Drivers &Menu")
        MenuButton.Dock = DockStyle.Right
    End Sub

    ''' <summary>
    ''' The event handler to handle discontinueing the button when clicked
    ''' </summary>
    ''' <param name="TempMenuButton">The button that was clicked</param>
    ''' <remarks></remarks>
    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        ' This removal pairs with the AddHandler in Start. Without it, a later Start on the same
        ' button would attach the handler a second time, and one click would return to the menu
        ' twice.
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToDriversModMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        Dim TempControl As New MyControlModDriverDriversManager
        ' The button is handed over with the control, so it is shown alongside the manager editor.
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

    Public Sub AddMod(ByRef TempMod As ClassDataModsDriversMod)
        MyData.Mods.Drivers.AllMods.AddMod(TempMod)
    End Sub

    Public Sub RemoveMod(ByRef TempMod As ClassDataModsDriversMod)
        MyData.Mods.Drivers.AllMods.RemoveMod(TempMod)
    End Sub

    Public Sub AddDriverToMod(ByRef TempDriver As ClassDataModsDriversDriver, ByRef TempMod As ClassDataModsDriversMod)
        ' The mod object keeps its own driver list. This call does not touch the shared collection
        ' of all mods.
        TempMod.AddDriver(TempDriver)
    End Sub

    Public Sub RemoveDriverFromMod(ByRef TempDriver As ClassDataModsDriversDriver, ByRef TempMod As ClassDataModsDriversMod)
        TempMod.RemoveDriver(TempDriver)
    End Sub

    Public Sub ReorderDrivers(ByRef TempDrivers As List(Of ClassDataModsDriversDriver), ByRef TempMod As ClassDataModsDriversMod)
        ' The list given is passed to the mod as the new order; the ordering rules belong to the
        ' mod.
        TempMod.ReorderDrivers(TempDrivers)
    End Sub
End Class

''' <summary>
''' This mirrors the drivers manager above, but it edits libraries in
''' MyData.Mods.Drivers.AllLibraries instead of mods.
''' </summary>
Public Class ClassDriversModLibrariesManagerPrg
    ''' <summary>
    ''' Menu Button to access the parent control to this one.
    ''' </summary>
    ''' <remarks></remarks>
    Private MenuButton As MyControlMenuButton

    Public Sub New()
        MenuButton = New MyControlMenuButton("Drivers &Menu")
        MenuButton.Dock = DockStyle.Right
    End Sub

    ''' <summary>
    ''' The event handler to handle discontinueing the button when clicked
    ''' </summary>
    ''' <param name="TempMenuButton">The button that was clicked</param>
    ''' <remarks></remarks>
    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        ' Detaching here keeps repeated visits from stacking handlers on the reused button.
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToDriversModMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        Dim TempControl As New MyControlModDriverLibrariesManager
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

    Public Sub AddLibrary(ByVal TempLibrary As ClassDataModsDriversLibrary)
        MyData.Mods.Drivers.AllLibraries.AddLibrary(TempLibrary)
    End Sub

    Public Sub RemoveLibrary(ByVal TempLibrary As ClassDataModsDriversLibrary)
        MyData.Mods.Drivers.AllLibraries.RemoveLibrary(TempLibrary)
    End Sub

    Public Sub AddDriver(ByRef TempDriver As ClassDataModsDriversDriver, ByRef TempLibrary As ClassDataModsDriversLibrary)
        ' The driver is added to this library only. The collection of all libraries is not
        ' changed.
        TempLibrary.AddDriver(TempDriver)
    End Sub

    Public Sub RemoveDriver(ByRef TempDriver As ClassDataModsDriversDriver, ByRef TempLibrary As ClassDataModsDriversLibrary)
        TempLibrary.RemoveDriver(TempDriver)
    End Sub

    Public Sub ReorderDrivers(ByRef TempDrivers As List(Of ClassDataModsDriversDriver), ByRef TempLibrary As ClassDataModsDriversLibrary)
        TempLibrary.ReorderDrivers(TempDrivers)
    End Sub
End Class
