' A user control for a new-profile mod: it edits the starting level and money, saves them, opens
' the related source files in an editor and packs the mod. On load it builds the mod-info panel
' from a per-game "Mod Info" folder, fills the level combo from the XP level table, and only then
' loads and shows the profile. That order matters because ShowProfileData can only select a level
' the combo already holds. Save and pack both read the level back by taking the leading number of
' the combo text with Val.
Imports LordeTra.ClassSourceFile

Public Class MyControlNewProfileModMain
    Private MyModNewProfile As New ClassDataModsNewProfile


    Private MyModInfo As ClassModInfo = Nothing
    Private ModInfoControl As MyControlModInformation = Nothing


    Private XPLevels As List(Of ClassSCSEconomyDataXPLevels)

    Private Sub ShowProfileData()
        'Show the data of the current profile
        TMoney.Text = MyModNewProfile.StartingMoney.ToString
        ShowLevelInCombo(MyModNewProfile.StartingLevel)
    End Sub

    ''' <summary>
    ''' Matches on the prefix "N (" so that level 1 does not pick "10 (...)". If no item matches,
    ''' the current selection is left as it is.
    ''' </summary>
    Private Sub ShowLevelInCombo(ByVal TempLevel As Integer)
        For Each tempstring As String In ComboLevels.Items
            If tempstring.StartsWith(TempLevel.ToString & " (") Then
                ComboLevels.SelectedItem = tempstring
            End If
        Next

    End Sub

    Private Sub ShowLevels()
        ComboLevels.Items.Clear()
        For Each XPLevel As ClassSCSEconomyDataXPLevels In XPLevels
            ' Shows Level plus one, so Level 0 with 0 XP becomes "1 (0 XP)". StartingLevel is
            ' compared with and read back from this shown number, not the raw Level.
            ComboLevels.Items.Add((XPLevel.Level + 1).ToString & " (" & XPLevel.XP.ToString & " XP)")
        Next
        If ComboLevels.Items.Count > 0 Then
            ComboLevels.SelectedIndex = 0
        End If
    End Sub

    Private Sub MyControlNewProfileModMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Mod Info Control
        MyModInfo = New ClassModInfo
        ' The folder is "<NewProfile.Path>\Mod Info <game>\". The same path is rebuilt for the
        ' default image and for the info control.
        MyModInfo.Load(MyData.Mods.NewProfile.Path & "\Mod Info " & MyData.SCS.CurrentGame.ToString & "\")
        MyModInfo.Compatibility = MyData.SCS.CurrentGame
        If MyModInfo.OriginalImage Is Nothing Then
            MyModInfo.OriginalImage = New ClassOriginalImage(MyData.Mods.NewProfile.Path & "\Mod Info " & MyData.SCS.CurrentGame.ToString & "\", "", ClassOriginalImage.EImageType.Jpg)
        End If
        ModInfoControl = New MyControlModInformation(MyModInfo, MyData.Mods.NewProfile.Path & "\Mod Info " & MyData.SCS.CurrentGame.ToString & "\")
        ModInfoControl.Dock = DockStyle.Top
        Me.Controls.Add(New MyControlModInfoWrapper(ModInfoControl, Me))

        XPLevels = ClassSCSEconomyDataXPLevels.GetEconomyDataXPLevels
        ShowLevels()

        'Content Control
        MyModNewProfile = New ClassDataModsNewProfile
        MyModNewProfile.Load()
        ShowProfileData()
    End Sub

    Private Sub BSave_Click(sender As Object, e As EventArgs) Handles BSave.Click
        BSave.Enabled = False

        ' Val stops at the first character that cannot be part of a number, so "3 (1500 XP)" gives
        ' 3.
        MyModNewProfile.StartingLevel = Val(ComboLevels.SelectedItem)
        MyModNewProfile.StartingMoney = Val(TMoney.Text)

        'Check for license. If out of license then adjust the shown data
        MyLibs.License.ShowModifications(MyModNewProfile.AdjustForLicense)

        ' Refreshes the form after the licence adjustment, so the values saved below are the ones
        ' the user sees.
        ShowProfileData()
        MyModNewProfile.Save()
        MyModInfo.Save()
        BSave.Enabled = True
        MsgBox("Saved.")
    End Sub

    Private Sub BEditSourceFiles_Click(sender As Object, e As EventArgs) Handles BEditSourceFiles.Click
        'Return the corresponding master file list
        Dim MyMasterDataList As New List(Of ClassSourceFile)
        ' Each name is prefixed with the current game, so the editor opens that game's base
        ' economy, XP and initial save files.
        MyMasterDataList.Add(MyLibs.SourceFiles.GetSourceFileByName(MyData.SCS.CurrentGame.ToString & "_Base_economy_data_sii"))
        MyMasterDataList.Add(MyLibs.SourceFiles.GetSourceFileByName(MyData.SCS.CurrentGame.ToString & "_Base_economy_data_xp_sii"))
        MyMasterDataList.Add(MyLibs.SourceFiles.GetSourceFileByName(MyData.SCS.CurrentGame.ToString & "_Base_initial_save_normal_game_sii"))

        Dim NewEditor As New FSourceFileEditor(MyMasterDataList)
        NewEditor.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        NewEditor.Dispose()
    End Sub


    Private Sub BPackMod_Click(sender As Object, e As EventArgs) Handles BPackMod.Click
        Me.Enabled = False

        'Get highest values entered
        MyModNewProfile.StartingLevel = Val(ComboLevels.SelectedItem)
        MyModNewProfile.StartingMoney = Val(TMoney.Text)

        'Save 
        MyModNewProfile.Save()

        'Save and check mod info

        'Get default image if we don't have one
        MyModInfo.DefaultModImage = MyLibs.SourceFiles.GetResource("NewProfileModBack")

        ' An empty string means the mod info is valid. Any other text lists what is missing and is
        ' shown at the bottom of this method.
        Dim sValidation As String = MyModInfo.ValidateMod()

        If sValidation = "" Then
            MyModInfo.Save()

            Dim DoProceed As Boolean = True

            ' DoProceed stays True unless a mod with this name exists and the user declines to
            ' replace it.
            If MyData.SCS.DoesModAlreadyExist(MyModInfo, MyData.SCS.CurrentGame) Then
                If MsgBox("A mod with this name already exists, do you want to replace it?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    DoProceed = True
                Else
                    DoProceed = False
                End If
            End If


            If DoProceed Then
                Me.Enabled = False

                ' The author is stored in the config before the "Unknown" substitution, so a blank
                ' author stays blank in the config.
                MyData.Config.SetData("Mods.Author", MyModInfo.Author)

                If MyModInfo.Author = "" Then
                    MyModInfo.Author = "Unknown"
                End If


                BPackMod.Enabled = False
                ' Hands the edited profile to the shared data before packing starts.
                MyData.Mods.NewProfile = MyModNewProfile

                MyCode.Main.Mods.NewProfile.StartPacking(MyModInfo, MyData.SCS.CurrentGame, "")
                BPackMod.Enabled = True
                Me.Enabled = True

                'For some reason the progress bar doesn't update unless I add this line
                While MyLibs.UI.WorkingPanelVisible
                    Application.DoEvents()
                End While


                ' The loop above keeps this handler waiting until the working panel is hidden, so
                ' this check sees the final cancel state.
                If Not MyLibs.UI.WorkCanceled Then


                    MsgBox("Mod is now ready to activate in " & MyData.SCS.CurrentGame.ToString & ".")
                Else

                    MsgBox("Mod packing canceled.")
                End If
            End If
        Else
            MsgBox("Could not pack the mod as there is missing information:" & vbNewLine & sValidation)
        End If
        Me.Enabled = True
    End Sub

End Class
