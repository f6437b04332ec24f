''' <summary>
''' Texture tools menu for modders: three buttons each call Start on a routine under
''' MyCode.Main.ToolsForModders.TextureManager, and the fourth opens a new non-modal tobj file
''' editor window on every click.
''' </summary>
Public Class MyControlToolTextureManagerMenu
    Private Sub BConvertImagesToDDS_Click(sender As Object, e As EventArgs) Handles BConvertImagesToDDS.Click
        MyCode.Main.ToolsForModders.TextureManager.ConvertImagesToDDS.Start()
    End Sub

    Private Sub BConvertFromDDS_Click(sender As Object, e As EventArgs) Handles BConvertFromDDS.Click
        MyCode.Main.ToolsForModders.TextureManager.ConvertDDSToImages.Start()
    End Sub

    Private Sub BCreateTobjFiles_Click(sender As Object, e As EventArgs) Handles BCreateTobjFiles.Click
        MyCode.Main.ToolsForModders.TextureManager.TobjCreator.Start()
    End Sub

    Private Sub BEditTobjFile_Click(sender As Object, e As EventArgs) Handles BEditTobjFile.Click
        Dim form As New FTobjFileEditor()
        form.Show()
    End Sub
End Class
