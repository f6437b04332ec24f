''' <summary>
''' Keeps a list of image files to convert to DDS, showing each as a row control in FlowFiles and
''' mirroring the paths in the persisted ConvertImagesFilesToDDS.Files list, which is loaded on Load
''' and saved after each change. Each row's destination path is computed from its source, the
''' output-mode radio and LOutputPath, and is recomputed whenever any of these changes.
''' VerifyExistingFiles then shows LabelExisting if any destination already exists. Rows raise
''' RemoveClicked, which is hooked when a row is added and unhooked before it is disposed. BConvert
''' hands the source list to the conversion routine behind a working panel, then refreshes the
''' destinations.
''' </summary>
Public Class MyControlToolTextureManagerConvertImageToDDS

	Private Sub RemoveClicked_EventHandler(ByRef TempControl As MyControlSourceDestinationFile)
		RemoveFile(TempControl)
	End Sub
	''' <summary>
	''' Creates a row only for paths not already shown, and appends to the persisted list only paths
	''' missing from it, both compared case-insensitively. For example, adding "C:\A.png" while
	''' "c:\a.png" is listed creates no row and causes no save. On Load the persisted list itself is
	''' passed in, so every path already matches and that list is never added to while it is being
	''' enumerated.
	''' </summary>
	Private Sub AddFiles(TempFiles As List(Of String))
		MyLibs.General.SetWaitCursor()

		Dim SomethingChanged As Boolean = False

		For Each TempFile As String In TempFiles

			'check if it's not there already
			If GetSourceControl(TempFile) Is Nothing Then
				'create new control
				Dim NewControl As New MyControlSourceDestinationFile
				NewControl.SourceFile = TempFile
				' Unhooked again in RemoveFile and BRemoveAllFiles_Click before the row is
				' disposed.
				AddHandler NewControl.RemoveClicked, AddressOf RemoveClicked_EventHandler

				'set sizes
				SetSizeOfFileControl(NewControl)
				'set destination
				SetDestinationOfControl(NewControl)
				'set visibility of destination
				SetDestinationVisibleOfControl(NewControl)
				'add it
				FlowFiles.Controls.Add(NewControl)

			End If

			'add it to data
			If Not MyData.ToolsForModders.TextureManager.ConvertImagesFilesToDDS.Files.Any(Function(TempExisting) TempExisting.ToLower = TempFile.ToLower) Then
				MyData.ToolsForModders.TextureManager.ConvertImagesFilesToDDS.Files.Add(TempFile)
				SomethingChanged = True
			End If

		Next

		'verify their destination files
		VerifyExistingFiles()

		' Saves once for the whole batch, and only if the persisted list actually grew.
		If SomethingChanged = True Then
			MyData.ToolsForModders.TextureManager.ConvertImagesFilesToDDS.Save(ClassSCS.EGame.NotSet)
		End If

		'enable/disable stuff
		UpdateInterface()

		MyLibs.General.SetDefaultCursor()
	End Sub
	''' <summary>
	''' Takes the row out of the panel and the persisted list, saving only if the path was found
	''' there, then refreshes the existing-file label and the remove-all button.
	''' </summary>
	Private Sub RemoveFile(ByRef TempControl As MyControlSourceDestinationFile)
		'unsubscribe from events
		RemoveHandler TempControl.RemoveClicked, AddressOf RemoveClicked_EventHandler

		'remove it
		FlowFiles.Controls.Remove(TempControl)

		'remove from data
		If MyData.ToolsForModders.TextureManager.ConvertImagesFilesToDDS.Files.Contains(TempControl.SourceFile) Then
			MyData.ToolsForModders.TextureManager.ConvertImagesFilesToDDS.Files.Remove(TempControl.SourceFile)
			MyData.ToolsForModders.TextureManager.ConvertImagesFilesToDDS.Save(ClassSCS.EGame.NotSet)
		End If

		' Disposal comes last because SourceFile is still read above to update the data list.
		TempControl.Dispose()

		'verify their destination files
		VerifyExistingFiles()

		'enable/disable stuff
		UpdateInterface()
	End Sub
	''' <summary>
	''' Linear, case-insensitive scan that returns Nothing when no row matches; if several rows
	''' matched, the last one would win.
	''' </summary>
	Private Function GetSourceControl(TempSourceFilename As String) As MyControlSourceDestinationFile
		Dim Result As MyControlSourceDestinationFile = Nothing
		For Each TempControl As MyControlSourceDestinationFile In FlowFiles.Controls
			If TempControl.SourceFile.ToLower = TempSourceFilename.ToLower Then Result = TempControl
		Next
		Return Result
	End Function
	Private Sub SetSizeOfFileControl(ByRef TempControl As MyControlSourceDestinationFile)
		' Width follows FlowFiles minus 30 pixels and the height is kept, so FlowFiles_SizeChanged
		' re-applies this to every row on each resize.
		TempControl.Size = New Size(FlowFiles.Width - 30, TempControl.Height)
	End Sub
	''' <summary>
	''' Recomputes every row's destination after the output mode, the output folder or a conversion
	''' changes, then rechecks which destinations exist.
	''' </summary>
	Private Sub SetDestinations()
		MyLibs.General.SetWaitCursor()

		For Each TempControl As MyControlSourceDestinationFile In FlowFiles.Controls
			SetDestinationOfControl(TempControl)
		Next

		'verify their destination files
		VerifyExistingFiles()

		MyLibs.General.SetDefaultCursor()
	End Sub
	Private Sub SetDestinationOfControl(ByRef TempControl As MyControlSourceDestinationFile)
		' The result depends on the radio state and the folder text at the moment of the call, so
		' callers must run this again whenever either changes.
		TempControl.DestinationFile = MyCode.Main.ToolsForModders.TextureManager.ConvertImagesToDDS.GetDestinationDDSFile(TempControl.SourceFile, RadioOutputToOriginalPath.Checked, LOutputPath.Text)
	End Sub
	Private Sub SetDestinationsVisible()
		For Each TempControl As MyControlSourceDestinationFile In FlowFiles.Controls
			SetDestinationVisibleOfControl(TempControl)
		Next
	End Sub
	Private Sub SetDestinationVisibleOfControl(ByRef TempControl As MyControlSourceDestinationFile)
		TempControl.DestinationVisible = ChShowDestinations.Checked
	End Sub
	Private Function GetSourceFiles() As List(Of String)

		Dim Result As New List(Of String)
		For Each TempControl As MyControlSourceDestinationFile In FlowFiles.Controls
			Result.Add(TempControl.SourceFile)
		Next

		Return Result
	End Function
	''' <summary>
	''' Recomputes each destination instead of reading the row's DestinationFile. The label shows if
	''' at least one destination exists and is hidden for an empty list.
	''' </summary>
	Private Sub VerifyExistingFiles()
		Dim FoundExisting As Boolean = False
		For Each TempControl As MyControlSourceDestinationFile In FlowFiles.Controls
			If IO.File.Exists(MyCode.Main.ToolsForModders.TextureManager.ConvertImagesToDDS.GetDestinationDDSFile(TempControl.SourceFile, RadioOutputToOriginalPath.Checked, LOutputPath.Text)) Then FoundExisting = True
		Next
		LabelExisting.Visible = FoundExisting
	End Sub
	Private Sub UpdateInterface()
		If FlowFiles.Controls.Count = 0 Then
			BRemoveAllFiles.Enabled = False
		Else
			BRemoveAllFiles.Enabled = True
		End If
	End Sub

	Private Sub MyControlToolTextureManagerConvertImageToDDS_Load(sender As Object, e As EventArgs) Handles Me.Load
		'load data
		LOutputPath.Text = MyData.Config.GetData("MyControlToolTextureManagerConvertImageToDDS.OutputPath", "")
		' The stored string is parsed with CBool and defaults to "True", so destinations are shown
		' until the user turns them off.
		ChShowDestinations.Checked = CBool(MyData.Config.GetData("MyControlToolTextureManagerConvertImageToDDS.ShowDestinations", "True"))

		'load files
		MyData.ToolsForModders.TextureManager.ConvertImagesFilesToDDS.Load(ClassSCS.EGame.NotSet)
		' Load must run first so that the rows are rebuilt from the saved list.
		If MyData.ToolsForModders.TextureManager.ConvertImagesFilesToDDS.Files.Count > 0 Then
			AddFiles(MyData.ToolsForModders.TextureManager.ConvertImagesFilesToDDS.Files)
		End If

		'verify their destination files
		VerifyExistingFiles()
	End Sub
	Private Sub BAddFiles_Click(sender As Object, e As EventArgs) Handles BAddFiles.Click
		'browse files
		Dim OFD As New OpenFileDialog
		With OFD
			.AddExtension = True
			.CheckFileExists = True
			.CheckPathExists = True
			.Filter = "Image Files|*.tga;*.jpg;*.png;*.bmp"
			.Multiselect = True
		End With

		If OFD.ShowDialog(Me) = DialogResult.OK Then
			AddFiles(OFD.FileNames.ToList)
		End If
	End Sub
	Private Sub BRemoveAllFiles_Click(sender As Object, e As EventArgs) Handles BRemoveAllFiles.Click
		If MsgBox("Remove all files from the list?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

			'unsubscribe from events
			Dim TempItems As List(Of MyControlSourceDestinationFile) = FlowFiles.Controls.Cast(Of MyControlSourceDestinationFile)().ToList()
			For Each TempControl As MyControlSourceDestinationFile In TempItems
				RemoveHandler TempControl.RemoveClicked, AddressOf RemoveClicked_EventHandler
			Next

			'clear all
			FlowFiles.Controls.Clear()
			For Each TempControl As MyControlSourceDestinationFile In TempItems
				TempControl.Dispose()
			Next
			MyData.ToolsForModders.TextureManager.ConvertImagesFilesToDDS.Files.Clear()
			MyData.ToolsForModders.TextureManager.ConvertImagesFilesToDDS.Save(ClassSCS.EGame.NotSet)

			'verify their destination files
			VerifyExistingFiles()

			'enable/disable stuff
			UpdateInterface()
		End If
	End Sub
	Private Sub ChShowDestinations_CheckedChanged(sender As Object, e As EventArgs) Handles ChShowDestinations.CheckedChanged
		' The checkbox state is written to config on every change, so it survives the next Load.
		MyData.Config.SetData("MyControlToolTextureManagerConvertImageToDDS.ShowDestinations", ChShowDestinations.Checked.ToString)
		SetDestinationsVisible()
	End Sub
	Private Sub FlowFiles_SizeChanged(sender As Object, e As EventArgs) Handles FlowFiles.SizeChanged
		For Each TempControl As MyControlSourceDestinationFile In FlowFiles.Controls
			SetSizeOfFileControl(TempControl)
		Next
	End Sub
	Private Sub RadioOutputToOriginalPath_CheckedChanged(sender As Object, e As EventArgs) Handles RadioOutputToOriginalPath.CheckedChanged
		If RadioOutputToOriginalPath.Checked = True Then
			SetDestinations()
		End If
	End Sub

	''' <summary>
	''' Picking the custom-folder mode with no folder set opens the folder browser at once instead
	''' of computing destinations against an empty path.
	''' </summary>
	Private Sub RadioOutputPath_CheckedChanged(sender As Object, e As EventArgs) Handles RadioOutputPath.CheckedChanged
		If RadioOutputPath.Checked Then
			If LOutputPath.Text <> "" Then
				SetDestinations()
			Else
				BBrowseOutput_Click(Me, Nothing)
			End If
		End If
	End Sub

	Private Sub BBrowseOutput_Click(sender As Object, e As EventArgs) Handles BBrowseOutput.Click

		Dim StartPath As String = LOutputPath.Text
		' Starts browsing from the game data folder when no output folder has been chosen yet.
		If StartPath = "" Then StartPath = MyData.SCS.DataFolder

		Dim FBD As New FolderBrowserDialog With {.SelectedPath = StartPath, .ShowNewFolderButton = True}
		If FBD.ShowDialog(Me) = DialogResult.OK Then

			LOutputPath.Text = FBD.SelectedPath
			' Forces a trailing backslash so the stored and displayed folder always ends with a
			' separator.
			If LOutputPath.Text.EndsWith("\") = False Then LOutputPath.Text &= "\"
			MyData.Config.SetData("MyControlToolTextureManagerConvertImageToDDS.OutputPath", LOutputPath.Text)

			' Destinations are recomputed immediately, since the new folder applies to every row.
			SetDestinations()
		ElseIf LOutputPath.Text = "" Then
			'no change
			RadioOutputToOriginalPath.Checked = True
		End If
	End Sub

	''' <summary>
	''' Disables the whole control while converting. The prompt appears only if at least one
	''' destination already exists, and the answer applies to every file.
	''' </summary>
	Private Sub BConvert_Click(sender As Object, e As EventArgs) Handles BConvert.Click
		Me.Enabled = False
		Dim SourceFilenames As List(Of String) = GetSourceFiles()

		Dim DestinationFilesExist As Boolean = False
		For Each TempFilename As String In SourceFilenames
			If IO.File.Exists(MyCode.Main.ToolsForModders.TextureManager.ConvertImagesToDDS.GetDestinationDDSFile(TempFilename, RadioOutputToOriginalPath.Checked, LOutputPath.Text)) Then DestinationFilesExist = True
		Next

		Dim ReplaceExisting As Boolean = False
		If DestinationFilesExist = True Then
			If MsgBox("Replace existing files?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then ReplaceExisting = True
		End If

		' The working panel is sized by the number of source files.
		MyLibs.UI.StartWorkingPanel(SourceFilenames.Count, True, Nothing, True)
		MyCode.Main.ToolsForModders.TextureManager.ConvertImagesToDDS.ConvertFilesToDDS(SourceFilenames, ReplaceExisting, RadioOutputToOriginalPath.Checked, LOutputPath.Text)

		'update destinations
		SetDestinations()
		VerifyExistingFiles()

		MyLibs.UI.EndWorkingPanel()
		MsgBox("Done.")
		Me.Enabled = True
	End Sub

End Class
