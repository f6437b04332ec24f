''' <summary>
''' Shows the map editor helper packing control with a button back to the map editor helper menu.
''' The click handler detaches itself before navigating, so repeated Start calls don't stack
''' handlers.
''' </summary>
Public Class ClassMapEditorHelperPackerPrg

    Private MenuButton As New MyControlMenuButton("Map Editor Helper &Menu", Nothing) With {.Dock = DockStyle.Right}

    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToMapEditorHelperMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        Dim TempControl As New MyControlToolMapEditorHelperPackMod
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

End Class
