''' <summary>
''' A Windows form for viewing and editing a binary tobj file. GetFileToOpen loads the file into
''' TobjFile, and ShowData then rebuilds three views from it: the list of file names, the data
''' editor control and the text summary. On save, the names typed into the controls are copied back
''' into TobjFile.Files, and the editor is asked to push its values into the structure before
''' writing. The Loading flag holds off the window-geometry handlers until the Load handler has
''' opened a file and restored the saved settings.
''' </summary>
Public Class FTobjFileEditor

    ''' <summary>
    ''' Stays True until the Load handler finishes, so the move and resize handlers don't write
    ''' config while the form is opening and its saved size and position are being applied.
    ''' </summary>
    Private Loading As Boolean = True
    Private TobjFile As ClassSCSTobjFile = Nothing
    Private TobjDataEditor As MyControlTobjDataEditor = Nothing

    Private Sub GetFileToOpen()
        Dim FileSelector As New OpenFileDialog With {
            .DefaultExt = ".tobj",
            .CheckFileExists = True,
            .CheckPathExists = True,
            .Filter = "Tobj Files|*.tobj",
            .InitialDirectory = MyData.Config.GetData(MyData.SCS.CurrentGame.ToString & ".DTobjFileEditor.LastOpenDirectory" & MyData.SCS.CurrentGame.ToString,
                                                      My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        }
        If FileSelector.ShowDialog = DialogResult.OK Then
            Dim FileName As String = FileSelector.FileName
            ' Only a file whose first byte is 1 is loaded. Any other file shows the message and
            ' leaves the current TobjFile and views as they were.
            If MyLibs.Files.ReadBytesFromFile(FileName, 0, 1, Nothing)(0) = 1 Then
                ' File is probably in binary format
                MyData.Config.SetData(MyData.SCS.CurrentGame.ToString & ".DTobjFileEditor.LastOpenDirectory" & MyData.SCS.CurrentGame.ToString, FileName.Substring(0, FileName.LastIndexOfAny({"\"c, "/"c})))
                TobjFile = New ClassSCSTobjFile
                TobjFile.Load(FileName)
                Me.Text = "tobj File Editor - " & FileName
                ShowData()
            Else
                MsgBox("This file doesn't seem to be a binary tobj file. You may view it's contents with Windows' notepad.")
            End If
        End If
    End Sub

    Private Sub ShowData()
        'Shows the contents of a tobj file
        For i As Integer = FlowFiles.Controls.Count - 1 To 0 Step -1
            FlowFiles.Controls(i).Dispose()
        Next
        FlowFiles.Controls.Clear()
        For Each ThisFile As String In TobjFile.Files
            Dim FileName As New MyControlFileToRename(ThisFile) With {.ShowOldName = False}
            FlowFiles.Controls.Add(FileName)
            FileName.SetCursorAtStart()
        Next
        ShowDataEditor()
        ShowTextData()
        ResizeControls()
    End Sub

    Private Sub ResizeControls()
        'Resizes all the controls in the flow
        For Each File As MyControlFileToRename In FlowFiles.Controls
            File.Size = New Size(FlowFiles.Width - 30, File.Height)
        Next
    End Sub

    Private Sub ShowDataEditor()
        ' The previous editor is disposed before a new one is built around the current TobjFile,
        ' so only one editor ever sits in the flow.
        If TobjDataEditor IsNot Nothing Then TobjDataEditor.Dispose()
        FlowTobjEditor.Controls.Clear()
        TobjDataEditor = New MyControlTobjDataEditor(TobjFile)
        FlowTobjEditor.Controls.Add(TobjDataEditor)
    End Sub

    Private Sub ShowTextData()
        ' Display some information to validate data
        Try
            Dim TobjData As Dictionary(Of String, Object) = TobjFile.GetStructureNamesValues
            Dim StringNames As String = ""
            Dim StringValues As String = ""
            For Each TobjItem As KeyValuePair(Of String, Object) In TobjData
                ' Builds a row of names and a row of values, each with a trailing comma, e.g.
                ' "a,b," over "1,2,". A Nothing value throws here and is reported by the Catch.
                StringNames &= TobjItem.Key & ","
                StringValues &= TobjItem.Value.ToString & ","
            Next
            TTextData.Text = StringNames & vbCrLf & StringValues
            ' Drops the first three characters of the map type's name and shows only the part of
            ' the first file name after its last "/". An empty Files list throws and is reported
            ' by the Catch.
            TSimpleText.Text = "map" & vbTab & TobjFile.DecodedData.MapType.ToString.Substring(3) & vbTab &
                               TobjFile.Files(0).Substring(TobjFile.Files(0).LastIndexOf("/") + 1) & vbCrLf &
                               "addr" & vbTab & TobjFile.DecodedData.AddrU.ToString & vbTab & TobjFile.DecodedData.AddrV.ToString
        Catch ex As Exception
            MyLibs.UI.ShowError("FTobjFileEditor.ShowTextData: Error: " & ex.Message)
        End Try
    End Sub
    Private Sub RestoreFormSettings()
        'Restore form settings
        StartPosition = FormStartPosition.Manual
        Dim TRestoreFromSettings As String = MyData.Config.GetData("FTobjFileEditor.Location", "")
        ' Location is stored as "x,y". Val reads the leading number of each part, so "120,45"
        ' gives 120 and 45.
        If TRestoreFromSettings <> "" Then Location = New Point(Val(TRestoreFromSettings), Val(TRestoreFromSettings.Substring(TRestoreFromSettings.IndexOf(",") + 1)))
        Dim TSize As String = MyData.Config.GetData("FTobjFileEditor.Size", "")
        If TSize <> "" Then Size = New Point(Val(TSize), Val(TSize.Substring(TSize.IndexOf(",") + 1)))
        Dim TWindowState As String = MyData.Config.GetData("FTobjFileEditor.WindowState", "")
        ' The window state is stored as its numeric enum value and converted back here.
        If TWindowState <> "" Then WindowState = Val(TWindowState)
    End Sub
    Private Sub DTobjFileEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The file is chosen before the settings are restored. If the dialog is cancelled, the
        ' form opens with empty views.
        GetFileToOpen()
        RestoreFormSettings()
        Loading = False
    End Sub

    Private Sub DTobjFileEditor_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        ' A minimized state is never saved, so the form won't reopen minimized.
        If MyData.Config IsNot Nothing And WindowState <> FormWindowState.Minimized And Not Loading Then
            MyData.Config.SetData("FTobjFileEditor.WindowState", WindowState)
        End If
    End Sub

    Private Sub DTobjFileEditor_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' Size is saved only in the Normal state, so a maximized size never replaces the
        ' remembered normal size.
        If WindowState = FormWindowState.Normal And MyData.Config IsNot Nothing And Not Loading Then
            MyData.Config.SetData("FTobjFileEditor.Size", Size.Width.ToString & "," & Size.Height.ToString)
        End If
    End Sub

    Private Sub DTobjFileEditor_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        If WindowState = FormWindowState.Normal And MyData.Config IsNot Nothing And Not Loading Then
            MyData.Config.SetData("FTobjFileEditor.Location", Location.X.ToString & "," & Location.Y.ToString)
        End If
    End Sub

    Private Sub FlowFiles_Resize(sender As Object, e As EventArgs) Handles FlowFiles.Resize
        ResizeControls()
    End Sub

    Private Sub MenuFileOpen_Click(sender As Object, e As EventArgs) Handles MenuFileOpen.Click
        GetFileToOpen()
    End Sub

    Private Sub MenuFileSave_Click(sender As Object, e As EventArgs) Handles MenuFileSave.Click
        ' Nothing is saved until a file has been loaded and an editor exists.
        If TobjFile Is Nothing OrElse TobjDataEditor Is Nothing Then Exit Sub
        TobjFile.Files.Clear()
        ' Remembers the filenames in the controls to the structure
        For Each Ctl As MyControlFileToRename In FlowFiles.Controls
            ' Names are re-added in control order, which is the order ShowData created them in.
            TobjFile.Files.Add(Ctl.NewName)
        Next

        ' Set the user values to the structure
        If TobjDataEditor.SetData Then
            ' save
            TobjFile.SetFileData()
            TobjFile.Save("")
            ' Rebuilds every view from the structure as it was saved.
            ShowData()
            MsgBox("Saved.")
        End If
    End Sub
End Class
