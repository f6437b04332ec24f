''' <summary>
''' Lists the .scs archives in a game folder, shows the known entry names of the selected archive
''' filtered by extension, and lets the user extract, view, search or hash entries. Selecting an
''' archive fills CurrentFileNames through DisplayKnownFiles, which rebuilds the extension combo.
''' Picking an extension then refills the entry list from CurrentFileNames. GameFolder and
''' ExtractFolder are given a trailing backslash so archive and item names can be appended directly,
''' and UpdateInterface recomputes which action buttons are enabled after any change to folders,
''' typed item or selection.
''' </summary>
Public Class MyControlToolSCSFilesManagerExtractSingleSCSFile

    ''' <summary>
    ''' Rebuilds the archive list from the *.scs files directly inside GameFolder, showing names
    ''' without path. Selecting the first item raises ListSCSFiles_SelectedIndexChanged, which loads
    ''' that archive's entry names. An empty GameFolder leaves the list empty and nothing selected.
    ''' </summary>
    Private Sub DisplaySCSFiles()
        ListSCSFiles.Items.Clear()
        If (GameFolder <> "") Then
            For Each TempSCSFile As String In System.IO.Directory.GetFiles(GameFolder, "*.scs")
                ListSCSFiles.Items.Add(MyLibs.Files.GetFileNoPath(TempSCSFile))
            Next
        End If
        If (ListSCSFiles.Items.Count > 0) Then
            ListSCSFiles.SetSelected(0, True)
        End If
    End Sub
    ''' <summary>
    ''' Loads the selected archive's known entry names into CurrentFileNames and rebuilds the
    ''' extension combo as "All" followed by the sorted extensions. Setting SelectedIndex to 0 at
    ''' the end raises ComboFileExtensions_SelectedIndexChanged, which fills ListSCSItems with every
    ''' name.
    ''' </summary>
    Private Sub DisplayKnownFiles(TempSCSBaseFile As String)
        ListSCSItems.Items.Clear()
        MyLibs.UI.StartWorkingPanel(0, False, Nothing, True)
        ' The path joins GameFolder, which ends in a backslash, with the bare file name taken from
        ' the list's current selection.
        CurrentFileNames = MyData.SCS.BaseFiles.GetSCSBaseFile(GameFolder & ListSCSFiles.SelectedItem.ToString).FileNamesOfKnownEntries
        ComboFileExtensions.Items.Clear()
        ComboFileExtensions.Items.Add("All")
        Dim SortedFileExtensions = MyLibs.General.GetSortedListOfString(MyLibs.Files.GetFileExtensions(CurrentFileNames, True))
        For Each TempExtension As String In SortedFileExtensions
            ' The dot is prefixed so the combo text can go straight to EndsWith in
            ' GetCurrentFilesWithExtension; for example "sii" becomes ".sii", which matches
            ' "def/city.sii" but not "def/citysii".
            ComboFileExtensions.Items.Add("." & TempExtension)
        Next
        ComboFileExtensions.SelectedIndex = 0
        MyLibs.UI.EndWorkingPanel()
    End Sub
    ''' <summary>
    ''' Requests every listed archive from MyData.SCS.BaseFiles and discards the returned objects.
    ''' BSearchAll_Click calls this before enumerating MyData.SCS.BaseFiles.BaseFiles. The progress
    ''' total grows by the archive count and advances one step per archive.
    ''' </summary>
    Private Sub LoadAllKnownFiles()
        MyLibs.UI.AddToWorkProgressTotal(ListSCSFiles.Items.Count)
        For Each Item In ListSCSFiles.Items
            Dim TempSCSBase = MyData.SCS.BaseFiles.GetSCSBaseFile(GameFolder + Item)
            MyLibs.UI.IncreaseWorkProgressValue(1)
        Next
    End Sub
    ''' <summary>
    ''' Disables every action first, then enables only what the current state supports. Example:
    ''' both folders set, text box empty, two entries selected gives only BExtractSelectedItems
    ''' enabled.
    ''' </summary>
    Private Sub UpdateInterface()
        LExtractToFolder.Text = ""
        BExtract.Enabled = False
        BViewItem.Enabled = False
        BExtractSelectedItems.Enabled = False
        If (GameFolder <> "") AndAlso (ExtractFolder <> "") Then
            LExtractToFolder.Text = ExtractFolder
            If (TExtractItem.Text <> "") Then
                BExtract.Enabled = True
                BViewItem.Enabled = True
            End If
            If (ListSCSItems.SelectedItems.Count > 0) Then
                BExtractSelectedItems.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Set on load from MyData.SCS.GameFolder and after browsing, where a trailing "\" is added;
    ''' archive file names are concatenated directly onto it.
    ''' </summary>
    Private GameFolder As String = ""

    ''' <summary>
    ''' Both Load and browsing add a trailing "\", so item paths can be appended without a
    ''' separator.
    ''' </summary>
    Private ExtractFolder As String = ""

    ''' <summary>
    ''' Entry names of the currently selected archive; the source for the extension list, the "All"
    ''' listing and extension filtering.
    ''' </summary>
    Private CurrentFileNames As New List(Of String)
    ''' <summary>
    ''' Returns a new list of the names in CurrentFileNames ending with the given suffix, leaving
    ''' CurrentFileNames unchanged. The match is case-sensitive, so ".SII" does not match "a.sii".
    ''' </summary>
    Private Function GetCurrentFilesWithExtension(TempExtension As String) As List(Of String)
        Dim FilteredList As New List(Of String)
        For Each TempFile As String In CurrentFileNames
            If TempFile.EndsWith(TempExtension) Then
                FilteredList.Add(TempFile)
            End If
        Next
        Return FilteredList
    End Function

    Private Sub MyControlToolSCSFilesManagerExtractSCSFiles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LExtractToFolder.Text = ""
        ' The stored text, defaulting to "true", is converted to Boolean by the implicit
        ' assignment to Checked.
        ChCreateSubFolders.Checked = MyData.Config.GetData("MyControlToolSCSFilesManagerExtractSingleSCSFile.CreateSubFolder", "true")
        GameFolder = MyData.SCS.GameFolder(ClassSCS.EGame.NotSet, True)
        ExtractFolder = MyData.Config.GetData("MyControlToolSCSFilesManagerExtractSingleSCSFile.ExtractFolder", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        If (Not ExtractFolder.EndsWith("\")) Then
            ExtractFolder = ExtractFolder & "\"
        End If
        ' The archive list is filled before UpdateInterface so the button states reflect the
        ' selection it makes.
        DisplaySCSFiles()
        UpdateInterface()
    End Sub

    Private Sub BBrowse_Click(sender As Object, e As EventArgs) Handles BBrowse.Click
        Dim Browser As New FolderBrowserDialog
        ' The dialog opens at the current game folder.
        Browser.SelectedPath = GameFolder
        Browser.ShowNewFolderButton = True
        Dim Result = Browser.ShowDialog(Me)
        If (Result = DialogResult.OK) Then
            GameFolder = Browser.SelectedPath
            If (Not GameFolder.EndsWith("\")) Then
                GameFolder = GameFolder & "\"
            End If
            DisplaySCSFiles()
            UpdateInterface()
        End If
    End Sub

    Private Sub BBrowseForBaseFolder_Click(sender As Object, e As EventArgs) Handles BBrowseForBaseFolder.Click
        Dim Browser As New FolderBrowserDialog
        ' The dialog opens at the saved extraction folder, or My Documents when none is saved.
        Browser.SelectedPath = MyData.Config.GetData("MyControlToolSCSFilesManagerExtractSingleSCSFile.ExtractFolder", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        Browser.ShowNewFolderButton = True
        Dim Result = Browser.ShowDialog(Me)
        If (Result = DialogResult.OK) Then
            ExtractFolder = Browser.SelectedPath
            If (Not ExtractFolder.EndsWith("\")) Then
                ExtractFolder = ExtractFolder & "\"
            End If
            ' Saved with its trailing backslash, so the next Load reads it back already
            ' normalised.
            MyData.Config.SetData("MyControlToolSCSFilesManagerExtractSingleSCSFile.ExtractFolder", ExtractFolder)
            UpdateInterface()
        End If
    End Sub

    Private Sub BExtract_Click(sender As Object, e As EventArgs) Handles BExtract.Click
        ' Without a selected archive the click does nothing, since UpdateInterface enables this
        ' button without checking the archive selection.
        If (ListSCSFiles.SelectedIndex > -1) Then
            MyLibs.UI.StartWorkingPanel(1, False, Nothing, True)
            Dim TempSCSBaseFile As ClassSCSBaseFile = Nothing
            TempSCSBaseFile = MyData.SCS.BaseFiles.GetSCSBaseFile(GameFolder & ListSCSFiles.SelectedItem.ToString())
            MyCode.Main.ToolsForModders.SCSFileManager.ExtractOneSCSFile.ExtractOneSCSFile(GameFolder & ListSCSFiles.SelectedItem.ToString, ExtractFolder, TExtractItem.Text, ChCreateSubFolders.Checked, TempSCSBaseFile)
            MyLibs.UI.EndWorkingPanel()
            MsgBox("Done.")
        End If
    End Sub

    Private Sub BExtractSelectedItems_Click(sender As Object, e As EventArgs) Handles BExtractSelectedItems.Click
        If (ListSCSItems.SelectedItems.Count > 0) AndAlso (ListSCSFiles.SelectedIndex > -1) Then
            ' The check runs before the progress panel is started, so leaving here leaves no panel
            ' open. The flag itself is not passed to the multi-file extraction below.
            If (Not ChCreateSubFolders.Checked) Then
                MsgBox("Extracting selected files requires 'Create Sub-Folders' to be checked.")
                Exit Sub
            End If
            ' The progress total equals the number of selected entries.
            MyLibs.UI.StartWorkingPanel(ListSCSItems.SelectedItems.Count, True, Nothing, True)
            Dim ListOfItems As New List(Of String)
            ' Selected entries are copied to plain strings before the extraction call.
            For Each TempItem In ListSCSItems.SelectedItems
                ListOfItems.Add(TempItem.ToString)
            Next
            Dim TempSCSBaseFile As ClassSCSBaseFile = Nothing
            TempSCSBaseFile = MyData.SCS.BaseFiles.GetSCSBaseFile(GameFolder & ListSCSFiles.SelectedItem.ToString())
            MyCode.Main.ToolsForModders.SCSFileManager.ExtractOneSCSFile.ExtractMultipleSCSFiles(GameFolder & ListSCSFiles.SelectedItem.ToString, ExtractFolder, ListOfItems, TempSCSBaseFile)
            MyLibs.UI.EndWorkingPanel()
            MsgBox("Done.")
        End If
    End Sub

    Private Sub TExtractItem_TextChanged(sender As Object, e As EventArgs) Handles TExtractItem.TextChanged
        UpdateInterface()
    End Sub

    Private Sub ListSCSItems_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListSCSItems.SelectedIndexChanged
        ' Copying the name raises TextChanged and with it UpdateInterface; the explicit call below
        ' covers a click on an item whose name is already in the box.
        If (ListSCSItems.SelectedIndex > -1) Then
            TExtractItem.Text = ListSCSItems.SelectedItem.ToString
        End If
        UpdateInterface()
    End Sub

    Private Sub ChCreateSubFolders_CheckedChanged(sender As Object, e As EventArgs) Handles ChCreateSubFolders.CheckedChanged
        ' Stored as "True" or "False", which Load converts back when reading the setting.
        MyData.Config.SetData("MyControlToolSCSFilesManagerExtractSingleSCSFile.CreateSubFolder", ChCreateSubFolders.Checked.ToString)
    End Sub

    Private Sub ListSCSFiles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListSCSFiles.SelectedIndexChanged
        If (ListSCSFiles.SelectedIndex > -1) Then
            DisplayKnownFiles(ListSCSFiles.SelectedItem.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Case-insensitive substring search across the known entries of every archive in
    ''' MyData.SCS.BaseFiles.BaseFiles. Example: "City" is lowered to "city", matches
    ''' "def/city/berlin.sii" and adds the line "base.scs: def/city/berlin.sii". Keys containing "\"
    ''' are reduced to their file name.
    ''' </summary>
    Private Sub BSearchAll_Click(sender As Object, e As EventArgs) Handles BSearchAll.Click
        Dim SearchFor As String = InputBox("Enter what to search for")
        If SearchFor = "" Then
            Exit Sub
        End If
        SearchFor = SearchFor.ToLower
        Dim TotalResults As String = ""
        Dim TotalFound As Integer = 0
        MyLibs.UI.StartWorkingPanel(0, False, Nothing, True)
        ' Runs before BaseFiles is enumerated, and adds its own archive count to the progress
        ' total.
        LoadAllKnownFiles()
        ' Added after loading, so the panel's total covers both the loading pass and the search
        ' pass.
        MyLibs.UI.AddToWorkProgressTotal(MyData.SCS.BaseFiles.BaseFiles.Count)
        For Each TempSCSBaseFile As KeyValuePair(Of String, ClassSCSBaseFile) In MyData.SCS.BaseFiles.BaseFiles
            For Each TempItem In TempSCSBaseFile.Value.FileNamesOfKnownEntries
                If (TempItem.ToLower.Contains(SearchFor)) Then
                    Dim SmallerFileName As String = TempSCSBaseFile.Key
                    If (SmallerFileName.Contains("\")) Then
                        SmallerFileName = MyLibs.Files.GetFileNoPath(SmallerFileName)
                    End If
                    TotalResults &= SmallerFileName & ": " & TempItem & vbNewLine
                    TotalFound = TotalFound + 1
                End If
            Next
            MyLibs.UI.IncreaseWorkProgressValue(1)
        Next

        MyLibs.UI.EndWorkingPanel()
        ' An empty result string means no entry matched in any archive.
        If (TotalResults <> "") Then
            Dim Form As New DKnownSCSItemsSearchResults(TotalResults)
            Form.ShowDialog(Me)
        Else
            MsgBox(SearchFor & " was not found in any of the SCS base files.")
        End If
    End Sub

    ''' <summary>
    ''' Constructs a new ClassSCSBaseFile directly rather than going through GetSCSBaseFile, and
    ''' opens the explorer modelessly. The button is disabled only while the explorer is being
    ''' built.
    ''' </summary>
    Private Sub BExplore_Click(sender As Object, e As EventArgs) Handles BExplore.Click
        If (ListSCSFiles.SelectedIndex > -1) Then
            BExplore.Enabled = False
            Dim TempSCSBaseFile As New ClassSCSBaseFile(GameFolder & ListSCSFiles.SelectedItem.ToString)
            Dim FSCSContentsViewer As New FExploreSCSBaseFile(TempSCSBaseFile)
            FSCSContentsViewer.Show(Me)
            BExplore.Enabled = True
        End If
    End Sub

    Private Sub BViewItem_Click(sender As Object, e As EventArgs) Handles BViewItem.Click
        If (ListSCSFiles.SelectedIndex = -1) Then
            Exit Sub
        End If
        ' The control is disabled during the lookup, so no other input is handled until it
        ' returns.
        Me.Enabled = False
        Dim TempItem As ClassSCSBaseEntry = MyData.SCS.BaseFiles.GetSCSBaseFile(GameFolder & ListSCSFiles.SelectedItem.ToString).GetEntry(TExtractItem.Text)
        Me.Enabled = True
        ' A lookup that returns Nothing means the typed name is not an entry of the archive.
        If (TempItem IsNot Nothing) Then
            Dim FieldName As String = TExtractItem.Text
            Dim FSCSBaseItemViewer As New FSCSBaseItemViewer(FieldName, TempItem)
            FSCSBaseItemViewer.Show()
        Else
            MsgBox("The item could not be found in the file.")
        End If

    End Sub

    Private Sub ListSCSItems_DoubleClick(sender As Object, e As EventArgs) Handles ListSCSItems.DoubleClick
        ' A double-click first selects the item, which puts its name in TExtractItem, and then
        ' reuses the view handler.
        BViewItem_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Refills the entry list from CurrentFileNames, either all names or only those with the chosen
    ''' extension. The list is hidden while items are added and shown again afterwards, and progress
    ''' advances one step per added item.
    ''' </summary>
    Private Sub ComboFileExtensions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboFileExtensions.SelectedIndexChanged
        If (ComboFileExtensions.SelectedIndex > -1) Then
            MyLibs.UI.StartWorkingPanel(0, False, Nothing, True)
            ListSCSItems.Visible = False
            ListSCSItems.Items.Clear()
            If (ComboFileExtensions.SelectedItem.ToString = "All") Then
                MyLibs.UI.AddToWorkProgressTotal(CurrentFileNames.Count)
                For Each TempItem In CurrentFileNames
                    ListSCSItems.Items.Add(TempItem)
                    MyLibs.UI.IncreaseWorkProgressValue(1)
                Next
            Else
                Dim FilteredList As List(Of String) = GetCurrentFilesWithExtension(ComboFileExtensions.SelectedItem.ToString)
                MyLibs.UI.AddToWorkProgressTotal(FilteredList.Count)
                For Each TempItem In FilteredList
                    ListSCSItems.Items.Add(TempItem)
                    MyLibs.UI.IncreaseWorkProgressValue(1)
                Next
            End If
            ListSCSItems.Visible = True
            MyLibs.UI.EndWorkingPanel()
        End If
    End Sub

    ''' <summary>
    ''' Narrows the currently displayed entries to those containing the text, ignoring case.
    ''' Repeated searches narrow the list further, and choosing another extension in the combo
    ''' rebuilds it from CurrentFileNames.
    ''' </summary>
    Private Sub BSearchInList_Click(sender As Object, e As EventArgs) Handles BSearchInList.Click
        Dim SearchFor As String = InputBox("Enter what to search for")
        If SearchFor = "" Then
            Exit Sub
        End If
        MyLibs.UI.StartWorkingPanel(0, False, Nothing, True)
        Dim TempList As New List(Of String)
        If (ComboFileExtensions.SelectedIndex = -1) OrElse (ComboFileExtensions.SelectedItem.ToString = "All") Then
            TempList = CurrentFileNames
        Else
            Dim FilteredList As List(Of String) = GetCurrentFilesWithExtension(ComboFileExtensions.SelectedItem.ToString)
        End If
        Dim FinalList As New List(Of String)
        SearchFor = SearchFor.ToLower
        ' Only what is currently displayed is filtered, so an earlier search or extension filter
        ' still applies.
        For Each TempItem In ListSCSItems.Items
            If TempItem.ToString.ToLower.Contains(SearchFor) Then
                FinalList.Add(TempItem.ToString)
            End If
        Next
        MyLibs.UI.AddToWorkProgressTotal(FinalList.Count)
        ListSCSItems.Items.Clear()
        For Each TempItem In FinalList
            ListSCSItems.Items.Add(TempItem)
            MyLibs.UI.IncreaseWorkProgressValue(1)
        Next
        MyLibs.UI.EndWorkingPanel()
    End Sub

    ''' <summary>
    ''' Computes CityHash64 of the typed text, converts it with ToString, shows it and copies it to
    ''' the clipboard. The clipboard is cleared before the new text is set.
    ''' </summary>
    Private Sub BGetHash_Click(sender As Object, e As EventArgs) Handles BGetHash.Click
        Dim TextToGetHash As String = InputBox("Enter text to get the Hash")
        If (TextToGetHash <> "") Then
            Dim Hash As String = CityHash.CityHash.CityHash64(TextToGetHash).ToString
            Clipboard.Clear()
            Clipboard.SetText(Hash)
            MsgBox("The hash value has been copied to the clipboard." & vbNewLine & vbNewLine & "CityHash: " & Hash)
        End If
    End Sub

End Class
