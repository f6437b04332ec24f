' Builds a list of known items for each base archive of the current game and writes it to
' "<folder>\<game>_KnownItems.txt" (the desktop by default). For each base file, the entry table
' is set to zero lengths and saved, the archive is extracted to a temporary folder, the entries
' taken before the change are saved back, and the extracted relative paths are recorded. Each
' archive adds a block to the output: its file name, its item count, then one path per line with
' forward slashes.
Imports System.IO

Public Class MyControlDeveloperGetKnownItems
    ''' <summary>
    ''' Filled once when the control loads; every BStart run goes through the same list.
    ''' </summary>
    Private BaseFiles As New List(Of String)

    ''' <summary>
    ''' Always kept ending with "\", because output paths are built by plain concatenation.
    ''' </summary>
    Private OutputFolder As String = ""
    Private OutputFile As String = "KnownItems.txt"

    Private Sub AddOutput(ByVal TempText As String)
        ListOutput.Items.Add(TempText)
        ' Selecting the last item keeps the newest message in view.
        ListOutput.SelectedIndex = ListOutput.Items.Count - 1
    End Sub

    Private Sub MyControlDeveloperGetKnownItems_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OutputFolder = My.Computer.FileSystem.SpecialDirectories.Desktop
        If Not OutputFolder.EndsWith("\") Then OutputFolder &= "\"
        LOutput.Text = OutputFolder & MyData.SCS.CurrentGame.ToString & "_" & OutputFile

        LGameFolder.Text = MyData.SCS.GameFolder(ClassSCS.EGame.NotSet, True)

        BaseFiles = MyLibs.SCS.GetBaseFiles(ClassSCS.EGame.NotSet, True)
    End Sub

    Private Sub BOutputFolder_Click(sender As Object, e As EventArgs) Handles BOutputFolder.Click
        Using TempDialog As New FolderBrowserDialog

            TempDialog.ShowNewFolderButton = True
            TempDialog.SelectedPath = OutputFolder

            If TempDialog.ShowDialog(Me) = DialogResult.OK Then
                OutputFolder = TempDialog.SelectedPath
                If Not OutputFolder.EndsWith("\") Then OutputFolder &= "\"
                LOutput.Text = OutputFolder & MyData.SCS.CurrentGame.ToString & "_" & OutputFile
            End If
        End Using
    End Sub

    Private Sub BStart_Click(sender As Object, e As EventArgs) Handles BStart.Click
        Dim TempExtractFolder As String
        Dim TempResultKnownItems As New List(Of String)

        ' The panel is disabled while the run goes on, so a second start cannot begin until the
        ' run finishes.
        Panel1.Enabled = False

        TempExtractFolder = MyCode.Main(True) & "Extract"

        ListOutput.Items.Clear()

        For Each TempBaseFile As String In BaseFiles
            AddOutput("----------")
            AddOutput("Processing " & TempBaseFile.Substring(TempBaseFile.LastIndexOf("\") + 1))
            AddOutput("----------")

            AddOutput("Creating folder " & TempExtractFolder)
            ' The folder is erased at the end of each pass, so it is created again here for every
            ' base file.
            If Not Directory.Exists(TempExtractFolder) Then Directory.CreateDirectory(TempExtractFolder)

            Dim TempSource As New ClassSCSBaseFile(TempBaseFile)
            ' The order matters here. TempSave is taken before the entries are zeroed, and its
            ' SaveEntries runs after extraction, so the base file is written back with the entries
            ' TempSave holds.
            Dim TempSave As ClassSCSBaseFile = TempSource.Clone

            AddOutput("Setting all non-folder base items' length to zero.")
            TempSource.SetAllEntriesToZeroLength()
            TempSource.SaveEntries()
            AddOutput("All non-folder base items' length set to zero.")

            AddOutput("Extracting items.")
            MyCode.Main.ToolsForModders.SCSFileManager.ExtractSCSFiles.ExtractSCSFiles(New List(Of String) From {TempBaseFile}, TempExtractFolder)

            AddOutput("Resetting " & TempBaseFile.Substring(TempBaseFile.LastIndexOf("\")))
            TempSave.SaveEntries()

            AddOutput("Getting known items.")
            TempResultKnownItems.Add(MyLibs.Files.GetFileNoPath(TempBaseFile))
            Dim TempList As List(Of String) = MyLibs.Files.GetAllFileNames(TempExtractFolder, False)
            TempResultKnownItems.Add(TempList.Count.ToString)
            For Each TempText As String In TempList
                ' Strips the extract folder and its separator and uses forward slashes. Example
                ' block: "def.scs", "2", "def/a.sii", "def/b.sii".
                TempResultKnownItems.Add(TempText.Substring(TempExtractFolder.Length + 1).Replace("\", "/"))
            Next

            AddOutput("Erasing folder " & TempExtractFolder)
            ' Erasing the folder ensures the next base file's list holds only its own items.
            MyLibs.Files.DeleteDirectoryAndItsContents(TempExtractFolder, False)
        Next

        ' Any earlier output file is deleted before the new list is written.
        If File.Exists(OutputFolder & MyData.SCS.CurrentGame.ToString & "_" & OutputFile) Then File.Delete(OutputFolder & MyData.SCS.CurrentGame.ToString & "_" & OutputFile)

        AddOutput("----------")
        AddOutput("Writing Known Files to " & OutputFolder & MyData.SCS.CurrentGame.ToString & "_" & OutputFile)
        File.WriteAllLines(OutputFolder & MyData.SCS.CurrentGame.ToString & "_" & OutputFile, TempResultKnownItems)

        AddOutput("----------")
        AddOutput("Finished.")
        MsgBox("Finished.")

        Panel1.Enabled = True
    End Sub
End Class
