' Lets the user choose custom route adviser map colours. On load it reads the game's default
' navigation and arrow colours from the base map data SII file, then builds two pickers keyed
' "navigation_color" and "navigation_arrow_color". The pickers start from the saved colours when a
' custom navigation colour exists, and from the defaults otherwise. Saving stores both picked
' colours in the UI mod data only if at least one differs from its default.
Imports LordeTra.MyCode

Public Class MyControlUIRouteAdviserMap
    Dim MyPickers As New Dictionary(Of String, MyControlColorPicker)
    ''' <summary>
    ''' Stay Nothing until SetDefaultColorValues runs at load; the pickers and the save check
    ''' compare against them.
    ''' </summary>
    Dim DefaultValueNavigationColor As Color = Nothing
    Dim DefaultValueNavigationArrowsColor As Color = Nothing

    Private Sub SetDefaultColorValues()
        Dim MapDataFile As ClassSCSSIIFile = MyLibs.SCS.GetSCSSIIFile(MyData.SCS.CurrentGame, "_Base_def_map_data_sii")
        ' SII colour values are hex in ABGR order and are converted here to Color.
        DefaultValueNavigationColor = MyLibs.Graphics.GetColorFromHexABGR(MapDataFile.GetKeywordValue(".map.data.navigation_color"))
        DefaultValueNavigationArrowsColor = MyLibs.Graphics.GetColorFromHexABGR(MapDataFile.GetKeywordValue(".map.data.navigation_arrow_color"))
    End Sub
    Private Sub CreateAndAddPickers()
        MyPickers = New Dictionary(Of String, MyControlColorPicker)
        PanelColorPickers.Controls.Clear()
        ' Only the navigation colour decides whether saved values are used; the arrow colour is
        ' taken from saved data together with it.
        If MyData.Mods.UI.RouteAdviserMapNavigationColor = Nothing = False Then
            MyPickers.Add("navigation_color", New MyControlColorPicker("navigation_color", MyData.Mods.UI.RouteAdviserMapNavigationColor, DefaultValueNavigationColor) With {.Dock = DockStyle.Top})
            MyPickers.Add("navigation_arrow_color", New MyControlColorPicker("navigation_arrow_color", MyData.Mods.UI.RouteAdviserMapNavigationArrowsColor, DefaultValueNavigationArrowsColor) With {.Dock = DockStyle.Top})
        Else
            MyPickers.Add("navigation_color", New MyControlColorPicker("navigation_color", DefaultValueNavigationColor, DefaultValueNavigationColor) With {.Dock = DockStyle.Top})
            MyPickers.Add("navigation_arrow_color", New MyControlColorPicker("navigation_arrow_color", DefaultValueNavigationArrowsColor, DefaultValueNavigationArrowsColor) With {.Dock = DockStyle.Top})
        End If
        PanelColorPickers.Controls.Add(MyPickers("navigation_color"))
        PanelColorPickers.Controls.Add(MyPickers("navigation_arrow_color"))
    End Sub

    Private Sub MyControlUIRouteAdviserMap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Defaults must be read first, because each picker receives them as its default value.
        SetDefaultColorValues()
        CreateAndAddPickers()
    End Sub

    Private Sub BSave_Click(sender As Object, e As EventArgs) Handles BSave.Click
        Me.Enabled = False
        ' If they changed anything
        If MyPickers("navigation_color").PickedColor <> DefaultValueNavigationColor Or
           MyPickers("navigation_arrow_color").PickedColor <> DefaultValueNavigationArrowsColor Then

            MyData.Mods.UI.RouteAdviserMapNavigationColor = MyPickers("navigation_color").PickedColor
            MyData.Mods.UI.RouteAdviserMapNavigationArrowsColor = MyPickers("navigation_arrow_color").PickedColor
            Main.Mods.UI.Save()
            MsgBox("Saved.")
        Else
            ' When both colours match the defaults nothing is stored, and the user is told to turn
            ' the option off in the packer instead.
            MsgBox("Deactivate this mod options in the mod packer to use the default colors.")
        End If
        Me.Enabled = True

    End Sub
End Class
