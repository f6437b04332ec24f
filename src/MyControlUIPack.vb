' Builds the panel that packs the UI mod. On load it reads the mod's info from a per-game "Mod
' Info <game>" folder under the UI mod path and shows it in a wrapped info editor. It also
' restores the two include checkboxes from config. The pack button stays enabled only while at
' least one checkbox is ticked. Packing validates and saves the mod info, asks before replacing an
' existing mod, passes the checkbox choices to the shared UI mod data and starts packing, then
' processes UI messages until the working panel closes so it can report success or cancellation.
Imports LordeTra.MyCode

Public Class MyControlUIPack
    ''' <summary>
    ''' Created in Load and passed to ModInfoControl, which edits it; the pack click reads this same
    ''' instance back to validate, save and pack.
    ''' </summary>
    Dim MyModInfo As ClassModInfo = Nothing
    Dim ModInfoControl As MyControlModInformation = Nothing

    ' Settings
    Private Sub ActivateChecks()
        ' Include route adviser in mod from game files
        ChIncludeRouteAdviserLocation.Enabled = True
        ' Config stores booleans as CInt text, so True is saved as "-1" and CBool("-1") reads it
        ' back as True. "-1" is also the fallback, so the box starts ticked when nothing has been
        ' saved yet.
        ChIncludeRouteAdviserLocation.Checked = CBool(MyData.Config.GetData("MyControlUIPack.IncludeRouteAdviserLocation", "-1"))
        ' Include custom colors for route adviser map
        If MyData.Mods.UI.RouteAdviserMapNavigationColor = Nothing = False Then
            ChIncludeRouteAdviserMap.Enabled = True
            ChIncludeRouteAdviserMap.Checked = CBool(MyData.Config.GetData("MyControlUIPack.IncludeRouteAdviserMapNavigationColor", "-1"))
        Else
            ChIncludeRouteAdviserMap.Enabled = False
            ChIncludeRouteAdviserMap.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Called from Load and from both CheckedChanged handlers, so the pack button always matches
    ''' the checkbox state.
    ''' </summary>
    Private Sub UpdateInterface()
        ' If nothing to include lock the pack button
        If ChIncludeRouteAdviserLocation.Checked = False And ChIncludeRouteAdviserMap.Checked = False Then
            BPackMod.Enabled = False
        Else
            BPackMod.Enabled = True
        End If
    End Sub


    ' Init
    Private Sub MyControlUIPack_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Load the mod info
        ' Load mod info
        MyModInfo = New ClassModInfo With {
            .Compatibility = MyData.SCS.CurrentGame,
                                            .Category = ClassModInfo.ECategories.UI
        }
        ' The same folder string is given to the image and to the info control below, so all three
        ' read and write one per-game location.
        MyModInfo.Load(MyData.Mods.UI.Path & "\Mod Info " & MyData.SCS.CurrentGame.ToString & "\")
        ' Load original image
        If MyModInfo.OriginalImage Is Nothing Then MyModInfo.OriginalImage = New ClassOriginalImage(MyData.Mods.UI.Path & "\Mod Info " & MyData.SCS.CurrentGame.ToString & "\", "", ClassOriginalImage.EImageType.Jpg)
        ' User control
        ModInfoControl = New MyControlModInformation(MyModInfo, MyData.Mods.UI.Path & "\Mod Info " & MyData.SCS.CurrentGame.ToString & "\") With {
            .Dock = DockStyle.Top
        }
        Dim MyModInfoControlWrapped As MyControlModInfoWrapper = New MyControlModInfoWrapper(ModInfoControl, Me)
        Me.Controls.Add(MyModInfoControlWrapped)

        ' Settings
        ActivateChecks()

        ' Update
        UpdateInterface()


    End Sub

    ' Pack mod!
    Private Sub BPackMod_Click(sender As Object, e As EventArgs) Handles BPackMod.Click
        ' Locks the whole control while packing; it is unlocked again at the end of the method on
        ' every path.
        Me.Enabled = False

        ' Update settings
        MyData.Config.SetData("MyControlUIPack.IncludeRouteAdviserLocation", CInt(ChIncludeRouteAdviserLocation.Checked).ToString)
        ' Stored before validation, so the checkbox choices persist even when packing is refused.
        MyData.Config.SetData("MyControlUIPack.IncludeRouteAdviserMapNavigationColor", CInt(ChIncludeRouteAdviserMap.Checked).ToString)

        ' Pack!
        If MyData.SCS.CurrentGame = ClassSCS.EGame.ATS Then MyModInfo.Compatibility = ClassModInfo.ECompatibility.ATS Else MyModInfo.Compatibility = ClassModInfo.ECompatibility.ETS2
        MyModInfo.DefaultModImage = My.Resources.UIModBack
        ' If mod is valid...
        Dim MyRes As String = MyModInfo.ValidateMod
        ' ValidateMod returns an empty string when the info is complete; otherwise the text
        ' describes what is missing and is shown to the user.
        If MyRes = "" Then
            ' Save info file
            MyModInfo.Save()
            ' Ask if ok to replace if mod exists
            Dim OkToContinue As Boolean = True
            If MyData.SCS.DoesModAlreadyExist(MyModInfo, MyData.SCS.CurrentGame) Then
                If MsgBox("A mod with this name already exists, do you want to replace it?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    OkToContinue = True
                Else
                    OkToContinue = False
                End If
            End If
            ' Start packing if ok to continue
            If OkToContinue Then
                ' Update config
                Me.Enabled = False
                ' The author is stored before the "Unknown" fallback, so an empty author stays
                ' empty in config while the packed mod gets "Unknown".
                MyData.Config.SetData("Mods.Author", MyModInfo.Author)
                If MyModInfo.Author = "" Then MyModInfo.Author = "Unknown"
                BPackMod.Enabled = False
                MyData.Mods.UI.IncludeAdviserLocationInMod = ChIncludeRouteAdviserLocation.Checked
                MyData.Mods.UI.IncludeAdviserMapNavigation = ChIncludeRouteAdviserMap.Checked

                Main.Mods.UI.StartPacking(MyModInfo, MyData.SCS.CurrentGame, "")
                BPackMod.Enabled = True
                Me.Enabled = True

                ' Waits here while processing UI messages until the working panel is hidden, so
                ' the message below reflects finished or canceled work.
                While MyLibs.UI.WorkingPanelVisible
                    Application.DoEvents()
                End While

                If MyLibs.UI.WorkCanceled = False Then
                    MsgBox("Mod is now ready to activate in " & MyData.SCS.CurrentGame.ToString & ".")
                Else
                    MsgBox("Mod packing canceled.")
                End If
            End If
        Else
            MsgBox("Could not pack the mod as there is missing information:" & vbNewLine & MyRes)
        End If
        Me.Enabled = True
    End Sub


    Private Sub ChIncludeRouteAdviserLocation_CheckedChanged(sender As Object, e As EventArgs) Handles ChIncludeRouteAdviserLocation.CheckedChanged
        UpdateInterface()
    End Sub

    Private Sub ChIncludeRouteAdviserMap_CheckedChanged(sender As Object, e As EventArgs) Handles ChIncludeRouteAdviserMap.CheckedChanged
        UpdateInterface()
    End Sub
End Class
