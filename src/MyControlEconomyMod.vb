''' <summary>
''' A user control for editing an economy mod. On load it reads the mod data and the mod info from a
''' per-game "Mod Info" folder, then builds one key editor per economy key. Saving and packing both
''' copy the editors' key/value pairs back into the mod data before it is saved. Packing also
''' validates the mod info, asks before replacing an existing mod, and waits for the working panel
''' to close before reporting.
''' </summary>
Public Class MyControlEconomyMod
    Dim MyModInfo As ClassModInfo = Nothing
    Dim ModInfoControl As MyControlModInformation = Nothing

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Rebuilds the editor list from the current economy keys, showing a progress panel sized to
    ''' the key count and advanced once per key.
    ''' </summary>
    Private Sub ShowControls()
        FlowData.SuspendLayout()
        Dim ItemValues As List(Of ClassDataModsEconomyModKeys) = MyCode.Main.Mods.Economy.GetEconomyKeyValues
        MyLibs.UI.StartWorkingPanel(ItemValues.Count, False, Nothing, True)
        ' Disposing a child removes it from FlowData.Controls, so the loop counts down to keep the
        ' remaining indices valid.
        For i As Integer = FlowData.Controls.Count - 1 To 0 Step -1
            FlowData.Controls(i).Dispose()
        Next
        FlowData.Controls.Clear()
        For Each ItemKey In ItemValues
            FlowData.Controls.Add(MyControlSiiFileKeyItemEditor.GetControlFromData(ItemKey))
            MyLibs.UI.IncreaseWorkProgressValue(1)
        Next
        MyLibs.UI.EndWorkingPanel()
        FlowData.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Clearing first means keys no longer shown don't linger. The cast requires FlowData to hold
    ''' only key editors, which ShowControls ensures.
    ''' </summary>
    Private Sub SetEconomyDataFromControlValues()
        MyData.Mods.Economy.Values.Clear()
        For Each Itemf In FlowData.Controls
            Dim Item = DirectCast(Itemf, MyControlSiiFileKeyItemEditor)
            MyData.Mods.Economy.Values.Add(Item.Key, Item.Value)
        Next
    End Sub

    Private Sub MyControlEconomyMod_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MyData.Mods.Economy.Load()


        MyModInfo = New ClassModInfo
        ' The folder is "<Path>\Mod Info <game>\" and is rebuilt the same way for the image and
        ' the info control below.
        MyModInfo.Load(MyData.Mods.Economy.Path & "\" & "Mod Info " & MyData.SCS.CurrentGame.ToString & "\")

        ' The enum conversion goes by underlying value, so both enums must number the games alike.
        MyModInfo.Compatibility = CType(MyData.SCS.CurrentGame, ClassModInfo.ECompatibility)

        If MyModInfo.OriginalImage Is Nothing Then
            MyModInfo.OriginalImage = New ClassOriginalImage(MyData.Mods.Economy.Path & "\" & "Mod Info " & MyData.SCS.CurrentGame.ToString & "\", "", ClassOriginalImage.EImageType.Jpg)
        End If

        ModInfoControl = New MyControlModInformation(MyModInfo, MyData.Mods.Economy.Path & "\" & "Mod Info " & MyData.SCS.CurrentGame.ToString & "\") With {
           .Dock = DockStyle.Top
        }
        Controls.Add(New MyControlModInfoWrapper(ModInfoControl, Me))

        ShowControls()
    End Sub

    Private Sub BEditSourceFiles_Click(sender As Object, e As EventArgs) Handles BEditSourceFiles.Click
        Dim SourceFiles As New List(Of ClassSourceFile) From {
            MyLibs.SourceFiles.GetSourceFileByName(MyData.SCS.CurrentGame.ToString & "_Economy_Mod_Keys")
        }
        Dim FormSourceFileEditor As New FSourceFileEditor(SourceFiles)
        FormSourceFileEditor.ShowDialog(Me)
        FormSourceFileEditor.Dispose()

        ' The dialog may change the source file's keys, so the editors are rebuilt afterwards.
        ShowControls()
    End Sub

    Private Sub BSave_Click(sender As Object, e As EventArgs) Handles BSave.Click
        BSave.Enabled = False

        SetEconomyDataFromControlValues()

        MyData.Mods.Economy.Save()

        MyModInfo.Save()

        BSave.Enabled = True

        MsgBox("Saved.")
    End Sub

    Private Sub BPackMod_Click(sender As Object, e As EventArgs) Handles BPackMod.Click
        Enabled = False

        SetEconomyDataFromControlValues()
        MyData.Mods.Economy.Save()

        MyModInfo.DefaultModImage = MyLibs.SourceFiles.GetResource("EconomyModBack")

        ' An empty string means the mod info is complete; any other text is shown to the user as
        ' the reason.
        Dim InvalidReason = MyModInfo.ValidateMod

        If InvalidReason = "" Then
            MyModInfo.Save()
            Dim CanPack As Boolean = True
            If MyData.SCS.DoesModAlreadyExist(MyModInfo, MyData.SCS.CurrentGame) Then
                If MsgBox("A mod with this name already exists, do you want to replace it?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    CanPack = True
                Else
                    CanPack = False
                End If
            End If

            If CanPack Then
                Enabled = False
                ' The author is stored in the config before the "Unknown" substitution, so a blank
                ' author is remembered as blank.
                MyData.Config.SetData("Mods.Author", MyModInfo.Author)
                If MyModInfo.Author = "" Then
                    MyModInfo.Author = "Unknown"
                End If

                BPackMod.Enabled = False

                MyCode.Main.Mods.Economy.StartPacking(MyModInfo, MyData.SCS.CurrentGame, "")

                BPackMod.Enabled = True
                Enabled = True

                ' Messages are pumped until the working panel closes, and only then is
                ' WorkCanceled read.
                While (MyLibs.UI.WorkingPanelVisible)
                    Application.DoEvents()
                End While

                If Not MyLibs.UI.WorkCanceled Then
                    MsgBox("Mod is now ready to activate in " & MyData.SCS.CurrentGame.ToString() & ".")
                Else
                    MsgBox("Mod packing canceled.")
                End If
            End If
        Else
            MsgBox("Could not pack the mod as there is missing information:" & vbNewLine & InvalidReason)
        End If
        ' Reached on every path, including a failed validation or a declined replace, so the
        ' control is always re-enabled.
        Enabled = True
    End Sub

    Private Sub BRestoreDefaultValues_Click(sender As Object, e As EventArgs) Handles BRestoreDefaultValues.Click
        If MsgBox("Reset all the values to the default values?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' On "No" nothing changes; on "Yes" the editors are rebuilt to show the defaults.
            MyData.Mods.Economy.ResetToDefaultValues()
            ShowControls()
        End If
    End Sub
End Class
