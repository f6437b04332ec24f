''' <summary>
''' Asks for the name of a driver library; the caller reads AddedLibrary after an OK result. The
''' name is also the library's folder name, so only characters allowed in file names can be typed,
''' and a name an existing library already has is refused.
''' </summary>
Public Class DAddDriverLibrary
    Public AddedLibrary As ClassDataModsDriversLibrary = Nothing

    Private Sub VerifyButtons()
        OK_Button.Enabled = (TName.Text <> "")
    End Sub

    Private Sub DAddDriverLibrary_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        VerifyButtons()
    End Sub

    Private Sub TName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TName.KeyPress
        If Not MyData.Mods.Drivers.AllLibraries.IsCharacterAllowedForLibraryName(e) Then e.Handled = True
    End Sub

    Private Sub TName_TextChanged(sender As Object, e As EventArgs) Handles TName.TextChanged
        VerifyButtons()
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If MyData.Mods.Drivers.AllLibraries.DoesLibraryExist(TName.Text) Then
            MsgBox("This library name already exists.")
            Exit Sub
        End If

        ' A new library has no folder on disk yet, so it starts without drivers.
        AddedLibrary = New ClassDataModsDriversLibrary With {.Folder = TName.Text}

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
