''' <summary>
''' Asks for the name of a driver mod; the caller reads AddedMod after an OK result. The name is
''' also the mod's folder name, so only characters allowed in file names can be typed, and a name
''' an existing mod already has is refused.
''' </summary>
Public Class DAddDriverMod
    Public AddedMod As ClassDataModsDriversMod = Nothing

    Private Sub VerifyButtons()
        OK_Button.Enabled = (TName.Text <> "")
    End Sub

    Private Sub DAddDriverMod_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        VerifyButtons()
    End Sub

    Private Sub TName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TName.KeyPress
        If Not MyLibs.Files.IsCharAllowsForFilename(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub TName_TextChanged(sender As Object, e As EventArgs) Handles TName.TextChanged
        VerifyButtons()
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If MyData.Mods.Drivers.AllMods.DoesModExist(TName.Text) Then
            MsgBox("This mod name already exists.")
            Exit Sub
        End If

        ' Built as ClassDataModsDriversMods.Load builds each mod, so ModInfo is set for Save.
        AddedMod = New ClassDataModsDriversMod With {.Folder = TName.Text}
        AddedMod.Load()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
