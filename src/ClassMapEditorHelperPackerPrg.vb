''' <summary>
''' Screen controller for the map editor helper's pack screen. Its back button returns to the
''' map editor helper menu rather than the mods menu.
''' </summary>
Public Class ClassMapEditorHelperPackerPrg
    ''' <summary>
    ''' Menu Button to access the parent control to this one.
    ''' </summary>
    ''' <remarks></remarks>
    Private MenuButton As MyControlMenuButton

    Public Sub New()
        MenuButton = New MyControlMenuButton("Map Editor Helper &Menu")
        MenuButton.Dock = DockStyle.Right
    End Sub

    ''' <summary>
    ''' The event handler to handle discontinueing the button when clicked
    ''' </summary>
    ''' <param name="TempMenuButton">The button that was clicked</param>
    ''' <remarks></remarks>
    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        ' Detached on return so repeated visits never stack handlers.
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToMapEditorHelperMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        Dim TempControl As New MyControlToolMapEditorHelperPackMod
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

End Class
