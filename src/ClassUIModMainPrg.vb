''' <summary>
''' Controller for the interface pack screen. Its back button returns to the interface mod menu,
''' not the main mods menu.
''' </summary>
Public Class ClassUIModPackPrg
    ''' <summary>
    ''' Menu Button to access the parent control to this one.
    ''' </summary>
    ''' <remarks></remarks>
    Private MenuButton As MyControlMenuButton

    Public Sub New()
        MenuButton = New MyControlMenuButton("U.I. &Menu")
        MenuButton.Dock = DockStyle.Right
    End Sub

    ''' <summary>
    ''' The event handler to handle discontinueing the button when clicked
    ''' </summary>
    ''' <param name="TempMenuButton">The button that was clicked</param>
    ''' <remarks></remarks>
    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        ' Detached here because Start attaches it on every visit. Keeping it would make one
        ' click run the return once per earlier visit.
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToUIModMenu()
    End Sub

    ''' <summary>
    ''' Each call builds a new editor control. Nothing from an earlier visit is reused except
    ''' the back button.
    ''' </summary>
    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        Dim TempControl As New MyControlUIPack
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

End Class

''' <summary>
''' Controller for the route adviser map screen. It follows the same attach-on-start,
''' detach-on-return rule as the interface pack screen.
''' </summary>
Public Class ClassUIModRouteAdviserMapPrg
    ''' <summary>
    ''' Menu Button to access the parent control to this one.
    ''' </summary>
    ''' <remarks></remarks>
    Private MenuButton As MyControlMenuButton

    Public Sub New()
        MenuButton = New MyControlMenuButton("U.I. &Menu")
        MenuButton.Dock = DockStyle.Right
    End Sub

    ''' <summary>
    ''' The event handler to handle discontinueing the button when clicked
    ''' </summary>
    ''' <param name="TempMenuButton">The button that was clicked</param>
    ''' <remarks></remarks>
    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToUIModMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        Dim TempControl As New MyControlUIRouteAdviserMap
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

End Class

''' <summary>
''' Controller for the route adviser screen. The same handler pairing applies: one AddHandler
''' per Start, matched by one RemoveHandler on return.
''' </summary>
Public Class ClassUIModRouteAdviserPrg
    ''' <summary>
    ''' Menu Button to access the parent control to this one.
    ''' </summary>
    ''' <remarks></remarks>
    Private MenuButton As MyControlMenuButton

    Public Sub New()
        MenuButton = New MyControlMenuButton("U.I. &Menu")
        MenuButton.Dock = DockStyle.Right
    End Sub

    ''' <summary>
    ''' The event handler to handle discontinueing the button when clicked
    ''' </summary>
    ''' <param name="TempMenuButton">The button that was clicked</param>
    ''' <remarks></remarks>
    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToUIModMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        Dim TempControl As New MyControlUIRouteAdviser
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

End Class
