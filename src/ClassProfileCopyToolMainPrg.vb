''' <summary>
''' Shows the profile copy control in the main area with a "Mods Menu" button docked to the right,
''' and supplies the tool's selector tile. Start proceeds only when ProfilesFolder is non-empty;
''' otherwise it shows the expected profiles path. The click handler is attached in Start and
''' detaches itself on the click before returning to the mods menu. Each Start should therefore be
''' matched by one return, or handlers pile up.
''' </summary>
Public Class ClassProfileCopyToolMainPrg
    Private MenuButton As New MyControlMenuButton("Mods &Menu") With {.Dock = DockStyle.Right}

    Public Sub New()
    End Sub

    '==============================
    'Start Profile Copy Mod
    '==============================

    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToModsMenu()
    End Sub

    Public Sub Start()
        Dim MyControlToolProfileCopy As MyControlToolProfileCopy = Nothing

        If MyData.SCS.ProfilesFolder <> "" Then
            AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler

            MyControlToolProfileCopy = New MyControlToolProfileCopy()
            MyLibs.UI.ShowControl(MyControlToolProfileCopy, MenuButton)
        Else
            MsgBox("Profiles folder not found: " & vbCrLf & MyData.SCS.GameFolder & "profiles")
        End If
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("Copy Profile Settings", "Copy the settings and control configurations from one profile to another.", ClassDataMods.EModType.ProfileCopyTool, MyLibs.SourceFiles.GetResource("ProfileCopyIcon"))
    End Function
End Class
