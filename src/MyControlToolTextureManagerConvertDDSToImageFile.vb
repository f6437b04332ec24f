''' <summary>
''' Keeps a list of DDS files to convert into image files. Each file appears as a row control inside
''' FlowFiles and is mirrored in a saved file list in MyData. Files enter through AddFiles, either
''' from the saved list on load or from the open-file dialog. AddFiles builds the rows, computes
''' each destination from the output option, format and output path, and saves the list when it
''' grows. Changing any of these settings recomputes every destination, and VerifyExistingFiles
''' shows LabelExisting when any destination already exists. BConvert_Click passes the row paths to
''' ConvertFilesToImages after asking whether existing outputs may be replaced.
''' </summary>
Public Class MyControlToolTextureManagerConvertDDSToImageFile
    ''' <summary>
    ''' A row's remove button lands here; the handler is attached in AddFiles and detached in
    ''' RemoveFile or BRemoveAllFiles_Click.
    ''' </summary>
    Private Sub RemoveClicked_EventHandler(ByRef TempControl As MyControlSourceDestinationFile)
        RemoveFile(TempControl)
    End Sub
    ''' <summary>
    ''' Rows and the data list are checked separately, both ignoring case, so a path already shown
    ''' is still added to the data if it is missing there. On load this receives the data list
    ''' itself, and every entry then matches itself, so nothing is added to the list being
    ''' enumerated and Changed stays False.
    ''' </summary>
    Private Sub AddFiles(TempFiles As List(Of String))
        MyLibs.General.SetWaitCursor()
        Dim Changed As Boolean = False
        For Each TempFile In TempFiles
            'Add the file to the visible list
            Dim TempControl As MyControlSourceDestinationFile

            'Check if the control already exists
            TempControl = GetSourceControl(TempFile)

            ' Only paths without a row get one, so the handler is wired exactly once per row.
            If TempControl Is Nothing Then
                'Create new control        
                TempControl = New MyControlSourceDestinationFile
                TempControl.SourceFile = TempFile

                AddHandler TempControl.RemoveClicked, AddressOf RemoveClicked_EventHandler

                'Set size
                SetSizeOfFileControl(TempControl)

                'Set destination
                SetDestinationOfControl(TempControl)

                'Set visibility
                SetDestinationVisibleOfControl(TempControl)

                ' The row is sized and given its destination before it joins the panel.
                FlowFiles.Controls.Add(TempControl)

            End If

            'Add the file to the data for converting
            If Not MyData.ToolsForModders.TextureManager.ConvertDDSFilesToImages.Files.Any(Function(TempExisting) TempExisting.ToLower = TempFile.ToLower) Then
                ' For example, "C:\Tex\A.dds" and "c:\tex\a.dds" count as one entry, and the first
                ' spelling is kept.
                MyData.ToolsForModders.TextureManager.ConvertDDSFilesToImages.Files.Add(TempFile)
                Changed = True
            End If
        Next

        VerifyExistingFiles()

        ' The list is saved only when it grew, so reloading the stored list does not write it
        ' again.
        If Changed Then
            MyData.ToolsForModders.TextureManager.ConvertDDSFilesToImages.Save(ClassSCS.EGame.NotSet)
        End If

        UpdateInterface()

        MyLibs.General.SetDefaultCursor()
    End Sub
    ''' <summary>
    ''' The handler is detached before Dispose so the panel holds no link to the discarded row.
    ''' </summary>
    Private Sub RemoveFile(ByRef TempControl As MyControlSourceDestinationFile)
        RemoveHandler TempControl.RemoveClicked, AddressOf RemoveClicked_EventHandler

        FlowFiles.Controls.Remove(TempControl)

        'Remove from the data
        If MyData.ToolsForModders.TextureManager.ConvertDDSFilesToImages.Files.Contains(TempControl.SourceFile) Then
            MyData.ToolsForModders.TextureManager.ConvertDDSFilesToImages.Files.Remove(TempControl.SourceFile)
            MyData.ToolsForModders.TextureManager.ConvertDDSFilesToImages.Save(ClassSCS.EGame.NotSet)
        End If

        TempControl.Dispose()

        VerifyExistingFiles()

        UpdateInterface()

    End Sub
    ''' <summary>
    ''' Every row is scanned, so the last case-insensitive match wins; returns Nothing when no row
    ''' matches.
    ''' </summary>
    Private Function GetSourceControl(TempSourceFilename As String) As MyControlSourceDestinationFile
        Dim TempResult As MyControlSourceDestinationFile = Nothing

        For Each TempControl As MyControlSourceDestinationFile In FlowFiles.Controls
            ' The comparison ignores case, so paths differing only in case share one row. The data
            ' list's check in AddFiles also ignores case.
            If TempControl.SourceFile.ToLower = TempSourceFilename.ToLower Then
                TempResult = TempControl
            End If
        Next

        Return TempResult
    End Function
    Private Sub SetSizeOfFileControl(ByRef TempControl As MyControlSourceDestinationFile)
        ' The row keeps its height and is 30 pixels narrower than the panel, e.g. a 500-wide panel
        ' gives 470-wide rows.
        TempControl.Size = New Size(FlowFiles.Width - 30, TempControl.Height)
    End Sub
    ''' <summary>
    ''' Recomputes every row's destination under the current settings, then refreshes the
    ''' existing-file label.
    ''' </summary>
    Private Sub SetDestinations()

        MyLibs.General.SetWaitCursor()
        For Each TempItem In FlowFiles.Controls
            Dim MyControlSourceDestinationFile As MyControlSourceDestinationFile = CType(TempItem, MyControlSourceDestinationFile)
            SetDestinationOfControl(MyControlSourceDestinationFile)

        Next

        VerifyExistingFiles()

        MyLibs.General.SetDefaultCursor()
    End Sub
    Private Sub SetDestinationOfControl(ByRef TempControl As MyControlSourceDestinationFile)
        ' ComboFormats must have a selected item here; on load AddFormats selects index 0 before
        ' any row is created.
        TempControl.DestinationFile = MyCode.Main.ToolsForModders.TextureManager.ConvertDDSToImages.GetDestinationFile(TempControl.SourceFile,
                                                                                                           RadioOutputToOriginalPath.Checked,
                                                                                                           ComboFormats.SelectedItem.ToString(),
                                                                                                           LOutputPath.Text)

    End Sub
    Private Sub SetDestinationsVisible()
        For Each TempItem In FlowFiles.Controls
            Dim MyControlSourceDestinationFile As MyControlSourceDestinationFile = CType(TempItem, MyControlSourceDestinationFile)
            SetDestinationVisibleOfControl(MyControlSourceDestinationFile)
        Next
    End Sub
    Private Sub SetDestinationVisibleOfControl(ByRef TempControl As MyControlSourceDestinationFile)
        TempControl.DestinationVisible = ChShowDestinations.Checked
    End Sub
    ''' <summary>
    ''' Returns the rows' paths in panel order, which is the order handed to the converter.
    ''' </summary>
    Private Function GetSourceFiles() As List(Of String)
        Dim TempFiles As New List(Of String)

        For Each TempItem In FlowFiles.Controls
            Dim Control2 As MyControlSourceDestinationFile = CType(TempItem, MyControlSourceDestinationFile)
            TempFiles.Add(Control2.SourceFile)
        Next

        Return TempFiles
    End Function
    ''' <summary>
    ''' Destinations are recomputed from the current settings rather than read from the rows. The
    ''' label shows if at least one file exists and stays hidden for an empty list.
    ''' </summary>
    Private Sub VerifyExistingFiles()
        Dim TempExists As Boolean = False

        For Each TempItem In FlowFiles.Controls
            Dim MyControlSourceDestinationFile As MyControlSourceDestinationFile = CType(TempItem, MyControlSourceDestinationFile)
            Dim TempDestinationFile = MyCode.Main.ToolsForModders.TextureManager.ConvertDDSToImages.GetDestinationFile(MyControlSourceDestinationFile.SourceFile, RadioOutputToOriginalPath.Checked, ComboFormats.SelectedItem.ToString(), LOutputPath.Text)
            If IO.File.Exists(TempDestinationFile) Then
                TempExists = True
            End If
        Next

        LabelExisting.Visible = TempExists
    End Sub
    Private Sub AddFormats()
        ComboFormats.Items.Clear()
        ComboFormats.Items.Add("tga")
        ComboFormats.Items.Add("png")
        ComboFormats.Items.Add("jpg")
        ' Setting the index raises SelectedIndexChanged, which recomputes destinations for
        ' whatever rows exist; on load there are none yet.
        ComboFormats.SelectedIndex = 0
    End Sub
    Private Sub UpdateInterface()

        If FlowFiles.Controls.Count = 0 Then
            BRemoveAllFiles.Enabled = False
        Else
            BRemoveAllFiles.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Settings are read first, then the stored list is loaded, and the formats are filled before
    ''' AddFiles because destinations need a selected format. ShowDestinations is stored as
    ''' "True"/"False" text and parsed with CBool.
    ''' </summary>
    Private Sub MyControlToolTextureManagerConvertDDSToImageFile_Load(sender As Object, e As EventArgs) Handles Me.Load
        LOutputPath.Text = MyData.Config.GetData("MyControlToolTextureManagerConvertDDSToImageFile.OutputPath", "")
        ChShowDestinations.Checked = CBool(MyData.Config.GetData("MyControlToolTextureManagerConvertDDSToImageFile.ShowDestinations", "True"))

        MyData.ToolsForModders.TextureManager.ConvertDDSFilesToImages.Load(ClassSCS.EGame.NotSet)

        AddFormats()

        If MyData.ToolsForModders.TextureManager.ConvertDDSFilesToImages.Files.Count > 0 Then
            ' The stored list itself is passed, so AddFiles only builds rows and saves nothing.
            AddFiles(MyData.ToolsForModders.TextureManager.ConvertDDSFilesToImages.Files)
        End If

        VerifyExistingFiles()

        UpdateInterface()
    End Sub
    Private Sub BAddFiles_Click(sender As Object, e As EventArgs) Handles BAddFiles.Click
        Dim MyOpenFileDialog As New OpenFileDialog With {
            .AddExtension = True,
            .CheckFileExists = True,
            .CheckPathExists = True,
            .Filter = "DDS Files|*.dds",
            .Multiselect = True
            }
        Dim TempDialogResult As DialogResult = MyOpenFileDialog.ShowDialog(Me)

        If TempDialogResult = DialogResult.OK Then
            ' The dialog's FileNames are copied into a new list before being added.
            AddFiles(MyOpenFileDialog.FileNames.ToList())
        End If
    End Sub
    Private Sub BRemoveAllFiles_Click(sender As Object, e As EventArgs) Handles BRemoveAllFiles.Click
        If MsgBox("Remove all files from the list?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The rows are copied out first because clearing Controls would change the collection
            ' being walked. Handlers are detached, the panel is cleared, and then each row is
            ' disposed.
            Dim TempItems As List(Of Control) = FlowFiles.Controls.Cast(Of Control)().ToList()
            For Each TempItem In TempItems
                RemoveHandler DirectCast(TempItem, MyControlSourceDestinationFile).RemoveClicked, AddressOf RemoveClicked_EventHandler
            Next
            FlowFiles.Controls.Clear()
            For Each TempItem In TempItems
                TempItem.Dispose()
            Next

            ' The data list is cleared and saved once for the whole batch.
            MyData.ToolsForModders.TextureManager.ConvertDDSFilesToImages.Files.Clear()
            MyData.ToolsForModders.TextureManager.ConvertDDSFilesToImages.Save(ClassSCS.EGame.NotSet)

            VerifyExistingFiles()

            UpdateInterface()
        End If
    End Sub
    Private Sub ChShowDestinations_CheckedChanged(sender As Object, e As EventArgs) Handles ChShowDestinations.CheckedChanged
        ' Writes "True" or "False", which the Load handler reads back with CBool.
        MyData.Config.SetData("MyControlToolTextureManagerConvertDDSToImageFile.ShowDestinations", ChShowDestinations.Checked.ToString())

        SetDestinationsVisible()
    End Sub

    Private Sub FlowFiles_SizeChanged(sender As Object, e As EventArgs) Handles FlowFiles.SizeChanged
        For Each TempItem In FlowFiles.Controls
            Dim TempControl As MyControlSourceDestinationFile = CType(TempItem, MyControlSourceDestinationFile)
            SetSizeOfFileControl(TempControl)
        Next
    End Sub

    ''' <summary>
    ''' Both radio buttons raise CheckedChanged when the choice flips, so each handler acts only for
    ''' the button that became checked.
    ''' </summary>
    Private Sub RadioOutputToOriginalPath_CheckedChanged(sender As Object, e As EventArgs) Handles RadioOutputToOriginalPath.CheckedChanged
        If RadioOutputToOriginalPath.Checked Then
            SetDestinations()
        End If
    End Sub

    Private Sub RadioOutputPath_CheckedChanged(sender As Object, e As EventArgs) Handles RadioOutputPath.CheckedChanged
        If RadioOutputPath.Checked Then
            ' With no output folder set, the browse dialog opens instead of computing destinations
            ' against an empty path.
            If LOutputPath.Text <> "" Then
                SetDestinations()
            Else
                BBrowseOutput_Click(Me, Nothing)
            End If
        End If
    End Sub

    Private Sub BBrowseOutput_Click(sender As Object, e As EventArgs) Handles BBrowseOutput.Click
        Dim TempPath As String = LOutputPath.Text
        ' The dialog starts in the saved output folder, or in MyData.SCS.DataFolder when none is
        ' set.
        If TempPath = "" Then TempPath = MyData.SCS.DataFolder

        Dim MyFolderBrowserDialog As New FolderBrowserDialog With {
            .SelectedPath = TempPath,
            .ShowNewFolderButton = True
            }
        Dim TempDialogResult As DialogResult = MyFolderBrowserDialog.ShowDialog(Me)

        If TempDialogResult = DialogResult.OK Then
            LOutputPath.Text = MyFolderBrowserDialog.SelectedPath
            ' A trailing backslash is ensured, e.g. "D:\Out" becomes "D:\Out\".
            If Not LOutputPath.Text.EndsWith("\") Then
                LOutputPath.Text &= "\"
            End If

            MyData.Config.SetData("MyControlToolTextureManagerConvertDDSToImageFile.OutputPath", LOutputPath.Text)

            SetDestinations()
        ElseIf LOutputPath.Text = "" Then
            ' Cancelling the folder dialog with no output folder set switches back to the
            ' source-folder option. That fires RadioOutputToOriginalPath_CheckedChanged, which
            ' recomputes the destinations.
            RadioOutputToOriginalPath.Checked = True
        End If
    End Sub

    Private Sub ComboFormats_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboFormats.SelectedIndexChanged
        SetDestinations()
        ' SetDestinations already calls VerifyExistingFiles, so the label is refreshed twice here.
        VerifyExistingFiles()
    End Sub

    Private Sub BConvert_Click(sender As Object, e As EventArgs) Handles BConvert.Click
        ' The whole control is disabled during conversion and re-enabled only after the final
        ' message.
        Me.Enabled = False

        'Get list of files for conversion from the control
        Dim Files As List(Of String) = GetSourceFiles()

        'Verify if there are existing files
        Dim ExistingFiles As Boolean = False
        ' Uses the same existence test as VerifyExistingFiles; the replace prompt appears only if
        ' at least one destination exists, and No passes ReplaceExisting as False.
        For Each TempFile In Files
            Dim TempDestinationFile = MyCode.Main.ToolsForModders.TextureManager.ConvertDDSToImages.GetDestinationFile(TempFile,
                                                                                                           RadioOutputToOriginalPath.Checked,
                                                                                                           ComboFormats.SelectedItem.ToString(),
                                                                                                           LOutputPath.Text)
            If IO.File.Exists(TempDestinationFile) Then
                ExistingFiles = True
            End If
        Next

        'Ask if they should be replaced
        Dim ReplaceExisting As Boolean = False
        If ExistingFiles Then
            If MsgBox("Replace existing files?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ReplaceExisting = True
            End If
        End If

        ' The working panel is sized to the number of files being converted.
        MyLibs.UI.StartWorkingPanel(Files.Count, True, Nothing, True)

        MyCode.Main.ToolsForModders.TextureManager.ConvertDDSToImages.ConvertFilesToImages(Files, ReplaceExisting, RadioOutputToOriginalPath.Checked, ComboFormats.SelectedItem.ToString(), LOutputPath.Text)

        ' Destinations are recomputed afterwards so the label reflects the newly written files.
        SetDestinations()
        VerifyExistingFiles()

        MyLibs.UI.EndWorkingPanel()

        MsgBox("Done.")

        Me.Enabled = True
    End Sub

End Class
