''' <summary>
''' Shows the UI pack control with a button back to the UI mod menu. The click handler unhooks
''' itself, so a later Start attaches it exactly once again.
''' </summary>
Public Class ClassUIModPackPrg

    Private MenuButton As New MyControlMenuButton("U.I. &Menu", Nothing) With {.Dock = DockStyle.Right}

    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToUIModMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        Dim TempControl As New MyControlUIPack
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

End Class
