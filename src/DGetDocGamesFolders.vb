''' <summary>
''' Modal dialog that asks for the ATS and ETS2 document folders when neither was found at the
''' official locations listed in the message. Each browse button fills its own label with a
''' backslash-terminated path, or clears it if the browser is cancelled, and then calls
''' UpdateInterface. OK is enabled when at least one label is non-empty. OK writes both labels to
''' the configuration under fixed keys, and Cancel writes empty strings under the same keys.
''' </summary>
Public Class DGetDocGamesFolders
    Private Sub UpdateInterface()
        ' One folder is enough, so OK is enabled with only ATS or only ETS2 chosen.
        If LATSFolder.Text <> "" Or LETS2Folder.Text <> "" Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
    End Sub

    Private Sub DGetDocGamesFolders_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LATSFolder.Text = ""
        LETS2Folder.Text = ""

        Dim Temp As String = ""
        Temp = "The ATS and ETS2 folders could not be found in the following locations:" & vbCrLf & vbCrLf
        Temp += "ATS: " & MyData.SCS.OfficialATSDocGameFolder & vbCrLf
        Temp += "ETS2: " & MyData.SCS.OfficialETS2DocGameFolder & vbCrLf & vbCrLf
        Temp += "These folders must also contain subfolders named 'mod', 'profiles' and all the other subfolders of the games." & vbCrLf & vbCrLf
        Temp += "Please locate one or both of these folders to continue."
        LInfo.Text = Temp

        UpdateInterface()
    End Sub

    Private Sub BBrowseATS_Click(sender As Object, e As EventArgs) Handles BBrowseATS.Click
        Dim BrowseATS As New FolderBrowserDialog() With {.Description = "ATS Folder", .ShowNewFolderButton = False}
        If BrowseATS.ShowDialog() = DialogResult.OK Then
            Dim TempPath As String = BrowseATS.SelectedPath
            ' Same normalization as for ETS2: C:\Games\ATS becomes C:\Games\ATS\, and a path
            ' already ending in a backslash stays as it is.
            If TempPath.EndsWith("\") = False Then TempPath += "\"
            LATSFolder.Text = TempPath
        Else
            ' Cancelling the browser discards an earlier ATS choice, and OK becomes disabled again
            ' if the ETS2 label is also empty.
            LATSFolder.Text = ""
        End If
        UpdateInterface()
    End Sub

    Private Sub BBrowseETS2_Click(sender As Object, e As EventArgs) Handles BBrowseETS2.Click
        Dim BrowseETS2 As New FolderBrowserDialog() With {.Description = "ETS2 Folder", .ShowNewFolderButton = False}
        If BrowseETS2.ShowDialog() = DialogResult.OK Then
            Dim TempPath As String = BrowseETS2.SelectedPath
            If TempPath.EndsWith("\") = False Then TempPath += "\"
            LETS2Folder.Text = TempPath
        Else
            LETS2Folder.Text = ""
        End If
        UpdateInterface()
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Both keys are written even when a label is empty, so a game the user did not locate is
        ' stored as an empty string.
        MyData.Config.SetData("ClassScs.DocGameFolderATS", LATSFolder.Text)
        MyData.Config.SetData("ClassScs.DocGameFolderETS2", LETS2Folder.Text)

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        ' Cancel stores empty strings under both keys, the same value an unlocated folder gets
        ' when OK is pressed.
        MyData.Config.SetData("ClassScs.DocGameFolderATS", "")
        MyData.Config.SetData("ClassScs.DocGameFolderETS2", "")

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
