''' <summary>
''' A user control that keeps a list of DDS source files, shows each one as a
''' MyControlSourceDestinationFile row in FlowFiles, and passes them with a base path and a header
''' to TobjCreator.CreateTobjFiles. The rows and
''' MyData.ToolsForModders.TextureManager.TobjFilesCreator.Files are kept in step: every add or
''' remove changes both, and the list is saved when it changes. Each row's destination path comes
''' from GetDestinationFile, using the output option and LOutputPath, and is worked out again
''' whenever either changes. The Loading flag stays True until Load finishes, so UpdateInterface and
''' the config writes in the change handlers do nothing while saved settings are being restored.
''' </summary>
Public Class MyControlToolTextureManagerTobjCreator

  Private Sub RemoveClicked_EventHandler(ByRef TempControl As MyControlSourceDestinationFile)
    RemoveFile(TempControl)
  End Sub
  ''' <summary>
  ''' Creates a row only for paths that have none yet, matched without regard to case. The list is
  ''' saved only if a new path was added to Files. When Load passes Files itself as TempFiles, every
  ''' name is already in it, so nothing is added while it is being enumerated and nothing is saved.
  ''' </summary>
  Private Sub AddFiles(TempFiles As List(Of String))
    MyLibs.General.SetWaitCursor()

    Dim AddedAFile As Boolean = False

    For Each TempSourceFilename In TempFiles
      Dim TempControl As MyControlSourceDestinationFile = GetSourceControl(TempSourceFilename)

      If (IsNothing(TempControl)) Then
        TempControl = New MyControlSourceDestinationFile
        TempControl.SourceFile = TempSourceFilename

        AddHandler TempControl.RemoveClicked, AddressOf RemoveClicked_EventHandler
        SetSizeOfFileControl(TempControl)
        SetDestinationOfControl(TempControl)
        SetDestinationVisibleOfControl(TempControl)

        FlowFiles.Controls.Add(TempControl)

        If Not (MyData.ToolsForModders.TextureManager.TobjFilesCreator.Files.Contains(TempSourceFilename)) Then
          MyData.ToolsForModders.TextureManager.TobjFilesCreator.Files.Add(TempSourceFilename)
          AddedAFile = True
        End If
      End If
    Next

    VerifyExistingFiles()

    If AddedAFile = True Then
      MyData.ToolsForModders.TextureManager.TobjFilesCreator.Save(ClassSCS.EGame.NotSet)
    End If

    UpdateInterface()

    MyLibs.General.SetDefaultCursor()
  End Sub
  ''' <summary>
  ''' Detaches the handler before disposing, so the disposed row cannot call back into this class.
  ''' Files is saved only when the path was actually in it.
  ''' </summary>
  Private Sub RemoveFile(ByRef TempControl As MyControlSourceDestinationFile)
    RemoveHandler TempControl.RemoveClicked, AddressOf RemoveClicked_EventHandler
    FlowFiles.Controls.Remove(TempControl)

    If (MyData.ToolsForModders.TextureManager.TobjFilesCreator.Files.Contains(TempControl.SourceFile)) Then
      MyData.ToolsForModders.TextureManager.TobjFilesCreator.Files.Remove(TempControl.SourceFile)
      MyData.ToolsForModders.TextureManager.TobjFilesCreator.Save(ClassSCS.EGame.NotSet)
    End If

    TempControl.Dispose()

    VerifyExistingFiles()

    UpdateInterface()
  End Sub
  ''' <summary>
  ''' Compares paths in lower case and returns the last matching row, or Nothing if there is none.
  ''' The loop casts every child of FlowFiles, so FlowFiles must hold only
  ''' MyControlSourceDestinationFile rows.
  ''' </summary>
  Private Function GetSourceControl(TempSourceFilename As String) As MyControlSourceDestinationFile
    Dim TempControl As MyControlSourceDestinationFile = Nothing

    For Each OneControl As MyControlSourceDestinationFile In FlowFiles.Controls
      If (OneControl.SourceFile.ToLower = TempSourceFilename.ToLower) Then
        TempControl = OneControl
      End If
    Next

    Return TempControl
  End Function
  Private Sub SetSizeOfFileControl(ByRef TempControl As MyControlSourceDestinationFile)
    ' Fits the row to the panel and keeps its height: a 500-pixel-wide FlowFiles gives a 470-pixel
    ' row.
    TempControl.Size = New Size(FlowFiles.Width - 30, TempControl.Height)
  End Sub
  ''' <summary>
  ''' Works out every row's destination again after the output option or folder changes, then
  ''' refreshes the warning about existing files.
  ''' </summary>
  Private Sub SetDestinations()
    MyLibs.General.SetWaitCursor()

    For Each TempControl As MyControlSourceDestinationFile In FlowFiles.Controls
      SetDestinationOfControl(TempControl)
    Next

    VerifyExistingFiles()

    MyLibs.General.SetDefaultCursor()
  End Sub
  Private Sub SetDestinationOfControl(ByRef TempControl As MyControlSourceDestinationFile)
    TempControl.DestinationFile = MyCode.Main.ToolsForModders.TextureManager.TobjCreator.GetDestinationFile(TempControl.SourceFile, RadioOutputToOriginalPath.Checked, LOutputPath.Text)
  End Sub
  Private Sub SetDestinationsVisible()
    For Each TempControl As MyControlSourceDestinationFile In FlowFiles.Controls
      SetDestinationVisibleOfControl(TempControl)
    Next
  End Sub
  Private Sub SetDestinationVisibleOfControl(ByRef TempControl As MyControlSourceDestinationFile)
    TempControl.DestinationVisible = ChShowDestinations.Checked
  End Sub
  ''' <summary>
  ''' Reads the paths from the rows in their display order, not from the saved Files list.
  ''' </summary>
  Private Function GetSourceFiles() As List(Of String)
    Dim TempSourcefiles As New List(Of String)

    For Each TempControl As MyControlSourceDestinationFile In FlowFiles.Controls
      TempSourcefiles.Add(TempControl.SourceFile)
    Next

    Return TempSourcefiles
  End Function
  ''' <summary>
  ''' Works out each destination again from the current options instead of reading the row's
  ''' DestinationFile. LabelExisting shows if at least one destination already exists on disk.
  ''' </summary>
  Private Sub VerifyExistingFiles()
    Dim FoundExistingFiles As Boolean = False

    For Each TempControl As MyControlSourceDestinationFile In FlowFiles.Controls
      If (IO.File.Exists(MyCode.Main.ToolsForModders.TextureManager.TobjCreator.GetDestinationFile(TempControl.SourceFile, RadioOutputToOriginalPath.Checked, LOutputPath.Text))) Then FoundExistingFiles = True
    Next

    LabelExisting.Visible = FoundExistingFiles
  End Sub
  Private Sub ShowTobjTemplates()
    ' "Custom" is always the first entry. Each resource name loses its "TobjHeader_" prefix and
    ' has underscores turned into spaces, so "TobjHeader_A_B" is listed as "A B".
    ComboHeaders.Items.Clear()
    Dim AllSources As List(Of String) = MyLibs.SourceFiles.GetAllSourceNamesByCategory(ClassSourceFile.ECategories.Tobj_Headers)
    ComboHeaders.Items.Add("Custom")

    For Each TempSourceName In AllSources
      ComboHeaders.Items.Add(TempSourceName.Substring("TobjHeader_".Length).Replace("_", " "))
    Next
    ' "Basic" is the default. It is replaced below by the saved header if one was stored, and any
    ' error from that assignment is ignored.
    ComboHeaders.SelectedItem = "Basic"

    'Re-select the last saved header
    Dim LastHeader As String = MyData.Config.GetData("MyControlToolTextureManagerTobjCreator.SelectedHeader", "")
    If (LastHeader <> "") Then
      Try
        ComboHeaders.SelectedItem = LastHeader
      Catch ex As Exception
      End Try
    End If
  End Sub
  ''' <summary>
  ''' Returns an empty array when Custom is chosen but no path is set or the file is missing, after
  ''' telling the user. A custom file is cut by GetBytesFromByteArray from offset 0 with &amp;H30.
  ''' For a built-in header, the display text is turned back into its resource name, so "A B"
  ''' becomes "TobjHeader_A_B".
  ''' </summary>
  Private Function GetTobjHeader() As Byte()
    Dim TempTobjHeader() As Byte = {}

    If (ComboHeaders.SelectedItem.ToString = "Custom") Then
      If (TCustomTobj.Text <> "") Then
        If (IO.File.Exists(TCustomTobj.Text)) Then
          Dim TempCustomHeader() As Byte = IO.File.ReadAllBytes(TCustomTobj.Text)
          TempTobjHeader = MyLibs.General.GetBytesFromByteArray(TempCustomHeader, 0, &H30)
        Else
          MsgBox("File not found: " & TCustomTobj.Text)
        End If
      Else
        MsgBox("Please select a custom tobj file first.")
      End If
    Else
      TempTobjHeader = MyLibs.SourceFiles.GetResource("TobjHeader_" & ComboHeaders.SelectedItem.ToString.Replace(" ", "_"))
    End If

    Return TempTobjHeader
  End Function
  ''' <summary>
  ''' Create is enabled only when there is at least one row, the base path starts and ends with "/"
  ''' and is longer than two characters, and a Custom header has a path. So "/a/" passes, while "/"
  ''' and "//" fail.
  ''' </summary>
  Private Sub UpdateInterface()
    If Not (Loading) Then
      Dim IsEnabled As Boolean = True

      If (FlowFiles.Controls.Count > 0) Then
        BRemoveAllFiles.Enabled = True
      Else
        BRemoveAllFiles.Enabled = False
        IsEnabled = False
      End If

      If Not ((TTobjBasePath.Text.StartsWith("/")) And (TTobjBasePath.Text.EndsWith("/")) And (TTobjBasePath.Text.Length > 2)) Then
        IsEnabled = False
      End If

      If (ComboHeaders.SelectedItem.ToString = "Custom") And (TCustomTobj.Text = "") Then
        IsEnabled = False
      End If

      BCreate.Enabled = IsEnabled
    End If
  End Sub

  ''' <summary>
  ''' True from construction until the end of Load. It stops UpdateInterface and the config writes
  ''' in the handlers while restored values are being put into the controls.
  ''' </summary>
  Dim Loading As Boolean = True

  ''' <summary>
  ''' The order matters: settings are restored, a saved custom header that no longer exists is
  ''' cleared, the saved file list is loaded into rows, and then the header combo is filled. Only
  ''' after that is Loading cleared.
  ''' </summary>
  Private Sub MyControlToolTextureManagerTobjCreator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    LOutputPath.Text = MyData.Config.GetData("MyControlToolTextureManagerTobjCreator.OutputPath", "")
    ' The stored text, "True" by default, is converted to a Boolean when assigned.
    ChShowDestinations.Checked = MyData.Config.GetData("MyControlToolTextureManagerTobjCreator.ShowDestinations", "True")
    TTobjBasePath.Text = MyData.Config.GetData("MyControlToolTextureManagerTobjCreator.TobjBasePath", "")
    TCustomTobj.Text = MyData.Config.GetData("MyControlToolTextureManagerTobjCreator.TobjCustomHeaderFile", "")
    If (IO.File.Exists(TCustomTobj.Text) = False) Then TCustomTobj.Text = ""
    MyData.ToolsForModders.TextureManager.TobjFilesCreator.Load(ClassSCS.EGame.NotSet)
    If (MyData.ToolsForModders.TextureManager.TobjFilesCreator.Files.Count > 0) Then
      AddFiles(MyData.ToolsForModders.TextureManager.TobjFilesCreator.Files)
    End If

    ShowTobjTemplates()
    VerifyExistingFiles()
    UpdateInterface()

    Loading = False
  End Sub
  Private Sub BAddFiles_Click(sender As Object, e As EventArgs) Handles BAddFiles.Click
    Dim TempOpenDialog As New OpenFileDialog
    With TempOpenDialog
      .AddExtension = True
      .CheckFileExists = True
      .CheckPathExists = True
      .Filter = "DDS Files|*.dds"
      .Multiselect = True

      If (.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
        AddFiles(.FileNames.ToList)
      End If
    End With
  End Sub
  ''' <summary>
  ''' The rows are copied to a list before Controls.Clear, because Clear empties the collection and
  ''' does not dispose the controls. They are disposed afterwards, and Files is cleared and saved
  ''' whether or not it held anything.
  ''' </summary>
  Private Sub BRemoveAllFiles_Click(sender As Object, e As EventArgs) Handles BRemoveAllFiles.Click
    If (MsgBox("Remove all files from the list?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
      Dim TempItems As List(Of MyControlSourceDestinationFile) = FlowFiles.Controls.Cast(Of MyControlSourceDestinationFile)().ToList()
      For Each TempControl As MyControlSourceDestinationFile In TempItems
        RemoveHandler TempControl.RemoveClicked, AddressOf RemoveClicked_EventHandler
      Next

      FlowFiles.Controls.Clear()
      For Each TempControl As MyControlSourceDestinationFile In TempItems
        TempControl.Dispose()
      Next
      MyData.ToolsForModders.TextureManager.TobjFilesCreator.Files.Clear()
      MyData.ToolsForModders.TextureManager.TobjFilesCreator.Save(ClassSCS.EGame.NotSet)

      VerifyExistingFiles()
      UpdateInterface()
    End If
  End Sub
  Private Sub ChShowDestinations_CheckedChanged(sender As Object, e As EventArgs) Handles ChShowDestinations.CheckedChanged
    MyData.Config.SetData("MyControlToolTextureManagerTobjCreator.ShowDestinations", ChShowDestinations.Checked.ToString)
    SetDestinationsVisible()
  End Sub
  Private Sub FlowFiles_SizeChanged(sender As Object, e As EventArgs) Handles FlowFiles.SizeChanged
    For Each TempControl As MyControlSourceDestinationFile In FlowFiles.Controls
      SetSizeOfFileControl(TempControl)
    Next
  End Sub
  ''' <summary>
  ''' CheckedChanged also fires on the button being unchecked, so only the newly checked option
  ''' acts.
  ''' </summary>
  Private Sub RadioOutputToOriginalPath_CheckedChanged(sender As Object, e As EventArgs) Handles RadioOutputToOriginalPath.CheckedChanged
    If (RadioOutputToOriginalPath.Checked = True) Then
      SetDestinations()
    End If
  End Sub
  Private Sub RadioOutputPath_CheckedChanged(sender As Object, e As EventArgs) Handles RadioOutputPath.CheckedChanged
    If (RadioOutputPath.Checked = True) Then
      ' Choosing a custom output with no folder set opens the folder browser straight away.
      If Not (LOutputPath.Text = "") Then
        SetDestinations()
      Else
        BBrowseOutput_Click(Me, Nothing)
      End If
    End If
  End Sub
  Private Sub BBrowseOutput_Click(sender As Object, e As EventArgs) Handles BBrowseOutput.Click
    ' The browser starts at the current output folder, or at MyData.SCS.DataFolder when none is
    ' set.
    Dim DefaultSelectedPath As String = LOutputPath.Text
    If (DefaultSelectedPath = "") Then
      DefaultSelectedPath = MyData.SCS.DataFolder
    End If

    Dim TempBrowser As New FolderBrowserDialog
    With TempBrowser
      .SelectedPath = DefaultSelectedPath
      .ShowNewFolderButton = True

      If (.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
        LOutputPath.Text = .SelectedPath
        ' A trailing backslash is added before saving, so "C:\out" is stored as "C:\out\".
        If Not (LOutputPath.Text.EndsWith("\")) Then LOutputPath.Text &= "\"

        MyData.Config.SetData("MyControlToolTextureManagerTobjCreator.OutputPath", LOutputPath.Text)
        SetDestinations()
      ElseIf (LOutputPath.Text = "") Then
        ' Cancelling returns to the source-folder option when no output folder is set.
        RadioOutputToOriginalPath.Checked = True
      End If
    End With
  End Sub

  Private Sub BBrowseCustomTobj_Click(sender As Object, e As EventArgs) Handles BBrowseCustomTobj.Click
    Dim TempOpenDialog As New OpenFileDialog
    With TempOpenDialog
      .AddExtension = True
      .CheckFileExists = True
      .CheckPathExists = True
      .Filter = "Tobj Files|*.tobj"
      .Multiselect = False

      If (.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
        TCustomTobj.Text = .FileName
        UpdateInterface()
      End If
    End With
  End Sub
  ''' <summary>
  ''' Stores the display text, such as "Custom" or "A B", which is what ShowTobjTemplates re-selects
  ''' on the next load. The custom path controls show only for Custom.
  ''' </summary>
  Private Sub ComboHeaders_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboHeaders.SelectedIndexChanged
    If Not (Loading) Then
      MyData.Config.SetData("MyControlToolTextureManagerTobjCreator.SelectedHeader", ComboHeaders.SelectedItem)
    End If

    If (ComboHeaders.SelectedItem.ToString = "Custom") Then
      BBrowseCustomTobj.Visible = True
      TCustomTobj.Visible = True
    Else
      BBrowseCustomTobj.Visible = False
      TCustomTobj.Visible = False
    End If

    UpdateInterface()
  End Sub
  Private Sub TCustomTobj_TextChanged(sender As Object, e As EventArgs) Handles TCustomTobj.TextChanged
    If Not (Loading) Then MyData.Config.SetData("MyControlToolTextureManagerTobjCreator.TobjCustomHeaderFile", TCustomTobj.Text)
    UpdateInterface()
  End Sub
  Private Sub TTobjBasePath_TextChanged(sender As Object, e As EventArgs) Handles TTobjBasePath.TextChanged
    If Not (Loading) Then MyData.Config.SetData("MyControlToolTextureManagerTobjCreator.TobjBasePath", TTobjBasePath.Text)
    UpdateInterface()
  End Sub
  ''' <summary>
  ''' The whole control is disabled while the files are created. The user is asked only once, and
  ''' only if at least one destination already exists; otherwise existing files are not replaced.
  ''' </summary>
  Private Sub BCreate_Click(sender As Object, e As EventArgs) Handles BCreate.Click
    Me.Enabled = False

    Dim TempSourceFiles As List(Of String) = GetSourceFiles()
    Dim ContainsExistingFiles As Boolean = False

    For Each TempSourceFilename In TempSourceFiles
      If (IO.File.Exists(MyCode.Main.ToolsForModders.TextureManager.TobjCreator.GetDestinationFile(TempSourceFilename, RadioOutputToOriginalPath.Checked, LOutputPath.Text))) Then
        ContainsExistingFiles = True
      End If
    Next

    Dim ReplaceExisting As Boolean = False
    If (ContainsExistingFiles = True) Then
      If (MsgBox("Replace existing files?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
        ReplaceExisting = True
      End If
    End If

    MyLibs.UI.StartWorkingPanel(TempSourceFiles.Count, True, Nothing, True)
    ' GetTobjHeader runs here, after the working panel has started, so its messages can appear
    ' while the panel is showing.
    MyCode.Main.ToolsForModders.TextureManager.TobjCreator.CreateTobjFiles(TempSourceFiles, TTobjBasePath.Text, GetTobjHeader, ReplaceExisting, RadioOutputToOriginalPath.Checked, LOutputPath.Text)
    ' Destinations and the existing-file warning are refreshed, because newly created files now
    ' exist.
    SetDestinations()
    VerifyExistingFiles()
    MyLibs.UI.EndWorkingPanel()
    MsgBox("Done.")

    Me.Enabled = True
  End Sub

End Class
