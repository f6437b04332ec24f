''' <summary>
''' Lets the user pick one of the driver mods in MyData.Mods.Drivers.AllMods, enter an author and
''' pack the mod for the current game. Load fills the author box and the checkbox from config and
''' then lists the mod names. Choosing a name looks the mod up into CurrentMod, which the pack
''' button reads. The Loading flag stops the checkbox handler from writing config while Load sets
''' the starting values.
''' </summary>
Public Class MyControlModDriverPackModSelector

    Private Loading As Boolean = True

    Dim CurrentMod As ClassDataModsDriversMod = Nothing

    Private Sub ShowMods()
        ComboMods.Items.Clear()

        For Each Entry As ClassDataModsDriversMod In MyData.Mods.Drivers.AllMods.Mods
            ComboMods.Items.Add(Entry.Name)
        Next

        ' Setting index 0 raises SelectedIndexChanged, which fills CurrentMod; with no mods,
        ' CurrentMod stays Nothing.
        If ComboMods.Items.Count > 0 Then ComboMods.SelectedIndex = 0

    End Sub

    Private Sub MyControlModDriverPackModSelector_Load(sender As Object, e As EventArgs) Handles Me.Load
        LGame.Text = MyData.SCS.CurrentGame.ToString()
        TAuthor.Text = MyData.Config.GetData("Mods.Author", "")
        ' The value is stored as Boolean ToString text ("True"/"False"), which VB converts back to
        ' Boolean on assignment.
        ChAddMissingDrivers.Checked = MyData.Config.GetData("MyControlModDriverPackModSelector.AddMissingDrivers", "True")

        ShowMods()

        Loading = False
    End Sub

    Private Sub ComboMods_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboMods.SelectedIndexChanged
        If ComboMods.SelectedIndex > -1 Then
            CurrentMod = MyData.Mods.Drivers.AllMods.FindModByName(ComboMods.SelectedItem.ToString())
        Else
            CurrentMod = Nothing
        End If
    End Sub

    Private Sub BPackMod_Click(sender As Object, e As EventArgs) Handles BPackMod.Click
        Dim Result As Boolean = True

        ' The prompt appears only when a mod with this pack name already exists; otherwise Result
        ' stays True and packing goes ahead.
        If MyData.SCS.DoesModAlreadyExistObsolete(CurrentMod.NameForPack, MyData.SCS.CurrentGame) = True Then
            If MsgBox("A mod with this name already exists, do you want to replace it?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Result = True
            Else
                Result = False
            End If
        End If

        If Result Then

            Me.Enabled = False
            ' The typed text is saved before an empty author becomes "Unknown", so config keeps
            ' the empty value.
            MyData.Config.SetData("Mods.Author", TAuthor.Text)
            If TAuthor.Text = "" Then TAuthor.Text = "Unknown"
            CurrentMod.Author = TAuthor.Text

            BPackMod.Enabled = False

            MyCode.Main.Mods.Drivers.PackMod.StartPacking(CurrentMod, MyData.SCS.CurrentGame, "", ChAddMissingDrivers.Checked)

            BPackMod.Enabled = True

            Me.Enabled = True

            ' Pumps UI messages until the working panel hides, so the message below reflects the
            ' finished or canceled work.
            Do While MyLibs.UI.WorkingPanelVisible = True
                Application.DoEvents()
            Loop

            If MyLibs.UI.WorkCanceled = False Then
                MsgBox("Mod is now ready to activate in " & MyData.SCS.CurrentGame.ToString() & ".")
            Else
                MsgBox("Mod packing canceled.")
            End If

        End If

    End Sub

    Private Sub TAuthor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TAuthor.KeyPress
        ' Author text follows the library-name character rule; a key press that breaks it is
        ' marked handled, so the character is never typed.
        If Not MyData.Mods.Drivers.AllLibraries.IsCharacterAllowedForLibraryName(e) Then e.Handled = True
    End Sub

    Private Sub ChAddMissingDrivers_CheckedChanged(sender As Object, e As EventArgs) Handles ChAddMissingDrivers.CheckedChanged
        If Loading Then Exit Sub

        MyData.Config.SetData("MyControlModDriverPackModSelector.AddMissingDrivers", ChAddMissingDrivers.Checked.ToString())

    End Sub
End Class
