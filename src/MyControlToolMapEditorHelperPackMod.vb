Public Class MyControlToolMapEditorHelperPackMod

    ' The mod info
    Dim MyModInfo As ClassModInfo = Nothing
    Dim ModInfoControl As MyControlModInformation = Nothing


    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub MyControlToolMapEditorHelperPackMod_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loads the mod info
        MyModInfo = New ClassModInfo
        ' The same per-game "Mod Info" folder path is built three times in this method; the loaded
        ' info, its default image and the panel must all point at the same folder.
        MyModInfo.Load(MyData.ToolsForModders.MapEditorHelper.Path & "\Mod Info " & MyData.SCS.CurrentGame.ToString & "\")
        MyModInfo.Compatibility = MyData.SCS.CurrentGame
        ' If no original image was loaded, one is set up as a Jpg in that folder with an empty
        ' name.
        If MyModInfo.OriginalImage Is Nothing Then
            MyModInfo.OriginalImage = New ClassOriginalImage(MyData.ToolsForModders.MapEditorHelper.Path & "\Mod Info " & MyData.SCS.CurrentGame.ToString & "\", "", ClassOriginalImage.EImageType.Jpg)
        End If

        ' Loads the Mod Info panel
        ModInfoControl = New MyControlModInformation(MyModInfo, MyData.ToolsForModders.MapEditorHelper.Path & "\Mod Info " & MyData.SCS.CurrentGame.ToString & "\") With {.Dock = DockStyle.Top}
        ' The panel gets the same MyModInfo object that Save and packing use below.
        Me.Controls.Add(New MyControlModInfoWrapper(ModInfoControl, Me))
    End Sub

    Private Sub BSave_Click(sender As Object, e As EventArgs) Handles BSave.Click
        ' Saves the data
        BSave.Enabled = False
        MyModInfo.Save()
        BSave.Enabled = True
        MsgBox("Saved.")
    End Sub

    Private Sub BPackMod_Click(sender As Object, e As EventArgs) Handles BPackMod.Click
        ' Packs the modified map sectors into a mod

        ' Disables the tab
        Me.Enabled = False

        ' Sets the default mod image used when one hasn't been provided
        MyModInfo.DefaultModImage = MyLibs.SourceFiles.GetResource("MapEditorHelperModBack")

        ' Checks if the mod information is valid
        Dim Validation As String = MyModInfo.ValidateMod
        ' An empty result from ValidateMod means the info is complete; any other text lists what
        ' is missing and is shown to the user.
        If Validation = "" Then

            ' Saves the mod info file
            MyModInfo.Save()

            ' True if the mod is okay to be made, false if it isn't.
            Dim IsModOK As Boolean = True

            ' Does a mod with this name already exist?
            If MyData.SCS.DoesModAlreadyExist(MyModInfo, MyData.SCS.CurrentGame) Then

                ' Yes, Ask if it should be replaced?

                If MsgBox("A mod with this name already exists, do you want to replace it?", MsgBoxStyle.YesNo) = vbYes Then
                    ' Yes, Replace it

                    IsModOK = True
                Else
                    ' No, Cancel

                    IsModOK = False
                End If
            End If

            ' Is the mod ok to save?
            If IsModOK Then
                ' Yes.

                ' Disables the application from responding while the work is done.
                Me.Enabled = False

                ' Sets the author to be unknown if it is blank.
                MyData.Config.SetData("Mods.Author", MyModInfo.Author)
                ' The config keeps the author as typed, even when blank, so "Unknown" is never
                ' remembered as the author.
                If MyModInfo.Author = "" Then MyModInfo.Author = "Unknown"

                ' So the app doesn't freak out while making the mod
                BPackMod.Enabled = False

                ' Packs the mod
                MyCode.Main.ToolsForModders.MapEditorHelper.StartPacking(MyModInfo, MyData.SCS.CurrentGame, "")

                ' StartPacking can return while the working panel is still shown, so the wait
                ' below is needed.
                BPackMod.Enabled = True

                ' Enables the application again after the work is finished
                Me.Enabled = True

                ' Waits for the working panel to finish
                Do While MyLibs.UI.WorkingPanelVisible
                    ' Keeps the UI pumping messages until the panel closes, so WorkCanceled is
                    ' read only once the work has ended.
                    Application.DoEvents()
                Loop

                ' As long as the save wasn't canceled, then alert the user that it's finished
                If Not MyLibs.UI.WorkCanceled Then
                    MsgBox("Mod is now ready to activate in " & MyData.SCS.CurrentGame.ToString & ".")
                Else
                    ' if it was canceled, then that's that.
                    MsgBox("Mod packing canceled.")
                End If
            End If
        Else
            ' Show validation errors
            MsgBox("Could not pack the mod as there is missing information:" & vbCrLf &
                   Validation)
        End If

        ' Renables the tab
        Me.Enabled = True

    End Sub
End Class
