' Compares one text file as stored in two mod archives, lets the user build a merged copy line by
' line, and packs that copy into a new mod. The constructor fills the file list. Load opens both
' archives and then selects the first file, which fires ShowModFiles to split each version into
' lines shown side by side. The add, insert and remove buttons edit the merge list. Packing closes
' both archives, writes the merged lines under a base path, builds the mod files, sends the mod to
' the game unless canceled, and reopens the archives so comparing can continue.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Microsoft.VisualBasic.FileIO
Imports LordeTra.ClassPhotoshopFile
Imports System.IO

Public Class FModConflictModMerger
    ''' <summary>
    ''' One instance is reused for every pack from this form; Path, Name, Compatibility and the
    ''' image are overwritten on each click, but the Author starts preset.
    ''' </summary>
    Dim MyModInfo As New ClassModInfo With {.Author = "BEM"}

    Dim ModA As String = ""
    Dim ModB As String = ""
    ''' <summary>
    ''' Entry paths as listed may use backslashes; they are converted to forward slashes before the
    ''' archive lookup.
    ''' </summary>
    Dim FileNames As New List(Of String)
    Dim ZipA As New ClassZipFile
    Dim ZipB As New ClassZipFile

    Private Sub ShowModFiles()
        ' SelectedItem must be set, which holds because this runs only from SelectedIndexChanged.
        Dim TempFileName As String = ComboFileNames.SelectedItem.ToString().Replace("\", "/")

        Dim TempFileContentA As String = ZipA.GetText(TempFileName)
        Dim TempFileContentB As String = ZipB.GetText(TempFileName)

        ' CRLF is turned into CR before lone LF is, so a CRLF becomes one break rather than two;
        ' "a\r\nb\nc" becomes "a\rb\rc" and splits into three lines, and a trailing newline adds a
        ' final empty line.
        Dim TempFileContentAConverted As String = TempFileContentA.Replace(vbCrLf, Chr(13)).Replace(Chr(10), Chr(13))
        Dim TempFileContentBConverted As String = TempFileContentB.Replace(vbCrLf, Chr(13))
        TempFileContentBConverted = TempFileContentBConverted.Replace(Chr(10), Chr(13))

        Dim TempFileLinesA = TempFileContentAConverted.Split(Chr(13)).ToList()
        Dim TempFileLinesB = TempFileContentBConverted.Split(Chr(13)).ToList()

        ' Both boxes and line lists are cleared first, so choosing another file replaces the shown
        ' lines instead of appending to them.
        ListModA.Items.Clear()
        LinesA.Clear()
        For Each TempLine As String In TempFileLinesA
            ListModA.Items.Add(TempLine)
            LinesA.Add(TempLine)
        Next
        ListModB.Items.Clear()
        LinesB.Clear()
        For Each TempLine As String In TempFileLinesB
            ListModB.Items.Add(TempLine)
            LinesB.Add(TempLine)
        Next
    End Sub

    ''' <summary>
    ''' Raw lines of the file currently shown, refilled on every selection change.
    ''' </summary>
    Dim LinesA As New List(Of String)
    Dim LinesB As New List(Of String)

    ''' <summary>
    ''' The archives are not opened here but in Load. The list needs at least one name because Load
    ''' selects index 0.
    ''' </summary>
    Public Sub New(TempModA As String, TempModB As String, TempFileNames As List(Of String))
        ' This call is required by the designer.
        InitializeComponent()

        ModA = TempModA
        ModB = TempModB
        FileNames = TempFileNames

        LModA.Text = "Mod A: " & ModA
        LModB.Text = "Mod B: " & ModB

        For Each TempFile As String In FileNames
            ComboFileNames.Items.Add(TempFile)
        Next
    End Sub

    Private Sub FModConflictModMerger_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both archives must be open before SelectedIndex is set, because that fires
        ' SelectedIndexChanged, which reads from both.
        ZipA.OpenFile(ModA)
        ZipB.OpenFile(ModB)

        ComboFileNames.SelectedIndex = 0
    End Sub

    Private Sub FModConflictModMerger_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ZipA.CloseFile()
        ZipB.CloseFile()
    End Sub

    Private Sub ComboFileNames_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboFileNames.SelectedIndexChanged
        ShowModFiles()
    End Sub

    Private Sub BAddLinesA_Click(sender As Object, e As EventArgs) Handles BAddLinesA.Click
        ' Selected lines are appended to the end of the merge in list order; the same line can be
        ' added more than once.
        For Each TempLine In ListModA.SelectedItems
            ListMerge.Items.Add(TempLine.ToString)
        Next
    End Sub

    Private Sub BAddLinesB_Click(sender As Object, e As EventArgs) Handles BAddLinesB.Click
        For Each TempLine In ListModB.SelectedItems
            ListMerge.Items.Add(TempLine.ToString)
        Next
    End Sub

    Private Sub BRemoveLinesMerge_Click(sender As Object, e As EventArgs) Handles BRemoveLinesMerge.Click
        ' Indices are copied first so the removals below do not change the collection being
        ' enumerated.
        Dim TempLinesToRemove As New List(Of Integer)
        For Each TempLine In ListMerge.SelectedIndices
            TempLinesToRemove.Add(TempLine)
        Next

        ' Removing from the highest index down keeps the lower indices valid; with 2 and 5
        ' selected, 5 goes first, then 2.
        For TempCounter = TempLinesToRemove.Count - 1 To 0 Step -1
            ListMerge.Items.RemoveAt(TempLinesToRemove(TempCounter))
        Next
    End Sub

    Private Sub BInsertLinesA_Click(sender As Object, e As EventArgs) Handles BInsertLinesA.Click
        If ListMerge.SelectedIndex > -1 Then
            Dim TempIndex As Integer = ListMerge.SelectedIndex
            For Each TempLine In ListModA.SelectedItems
                ListMerge.Items.Insert(TempIndex, TempLine.ToString)
                TempIndex += 1
            Next
        Else
            MsgBox("Select a line in Merge first.")
        End If
    End Sub

    Private Sub BInsertLinesB_Click(sender As Object, e As EventArgs) Handles BInsertLinesB.Click
        If ListMerge.SelectedIndex > -1 Then
            Dim TempIndex As Integer = ListMerge.SelectedIndex
            For Each TempLine In ListModB.SelectedItems
                ListMerge.Items.Insert(TempIndex, TempLine.ToString)
                TempIndex += 1
            Next
        Else
            MsgBox("Select a line in Merge first.")
        End If
    End Sub

    Private Sub BPackMod_Click(sender As Object, e As EventArgs) Handles BPackMod.Click
        MyModInfo.Path = MyData.SCS.ModFolder(ClassSCS.EGame.NotSet)

        ' The display name keeps only the last path segment, while the file name keeps the full
        ' relative path; "def\x.sii" gives the name "x.sii BEM Merged Mod".
        Dim TempModName As String = ComboFileNames.SelectedItem.ToString()
        Dim TempModFileName As String = ComboFileNames.SelectedItem.ToString()
        If TempModName.Contains("\") Then
            TempModName = TempModName.Substring(TempModName.LastIndexOf("\") + 1)
        End If

        MyModInfo.Name = TempModName & " BEM Merged Mod"

        If MyData.SCS.CurrentGame = ClassSCS.EGame.ATS Then
            MyModInfo.Compatibility = ClassModInfo.ECompatibility.ATS
        Else
            MyModInfo.Compatibility = ClassModInfo.ECompatibility.ETS2
        End If

        MyModInfo.DefaultModImage = My.Resources.UIModBack

        Dim TempCheckMessage As String = MyModInfo.ValidateMod()
        ' An empty message from ValidateMod means the mod info passed validation.
        If TempCheckMessage = "" Then
            Dim TempContinuePacking As Boolean = True

            If MyData.SCS.DoesModAlreadyExist(MyModInfo, MyData.SCS.CurrentGame) Then
                Dim TempDialogResult As MsgBoxResult = MsgBox("A mod with this name - " & MyModInfo.NameForPackCharUnlimited & " - already exists, do you want to replace it?", vbYesNo)
                If TempDialogResult = MsgBoxResult.Yes Then
                    TempContinuePacking = True
                Else
                    TempContinuePacking = False
                End If
            End If

            If TempContinuePacking Then
                Me.Enabled = False
                ' The author is saved to the config before the "Unknown" fallback, so an empty
                ' author is stored as empty.
                MyData.Config.SetData("Mods.Author", MyModInfo.Author)
                If MyModInfo.Author = "" Then
                    MyModInfo.Author = "Unknown"
                End If

                BPackMod.Enabled = False
                StartPacking(MyModInfo, MyData.SCS.CurrentGame, TempModFileName)
                BPackMod.Enabled = True

                Me.Enabled = True

                ' Messages are pumped until the working panel closes, so the result message
                ' reflects the final cancel state.
                While MyLibs.UI.WorkingPanelVisible
                    Application.DoEvents()
                End While

                If Not MyLibs.UI.WorkCanceled Then
                    MsgBox("Mod " & MyModInfo.NameForPackCharUnlimited & " is now ready to activate in " & MyData.SCS.CurrentGame.ToString & ".")
                Else
                    MsgBox("Mod packing canceled.")
                End If
            End If
        Else
            MsgBox("Could not pack the mod as there is missing information:" & vbNewLine & TempCheckMessage)
        End If
    End Sub

    ''' <summary>
    ''' Closes both archives for the duration of packing and reopens them at the end. The working
    ''' panel counts three steps: content written, base files generated, mod sent to the game.
    ''' </summary>
    Sub StartPacking(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, TempFileName As String, Optional TempBasePath As String = "")
        ZipA.CloseFile()
        ZipB.CloseFile()

        Dim TempSpecificPath As Boolean = False
        MyLibs.UI.StartWorkingPanel(3, True, Nothing, True)
        ' Only with the default base path is the mod sent to the game and the temporary folder
        ' deleted afterwards; a given path leaves the output in place.
        If TempBasePath = "" Then
            TempBasePath = MyData.Mods.UI.BasePath
        Else
            TempSpecificPath = True
        End If

        ' This replaces the image set in BPackMod with the merged-mod resource.
        TempModInfo.DefaultModImage = MyLibs.SourceFiles.GetResource("MergedModBack")

        Dim TempLines As New List(Of String)
        ' The merge list, including any edits made with the buttons, is captured as the content of
        ' the single merged file.
        For Each TempLine In ListMerge.Items
            TempLines.Add(TempLine)
        Next

        GenerateBaseContent(TempModInfo, TempGame, TempBasePath, TempLines, TempFileName)
        MyLibs.UI.IncreaseWorkProgressValue(1)

        TempModInfo.GenerateBaseFiles(TempBasePath)

        MyLibs.UI.IncreaseWorkProgressValue(1)

        If TempSpecificPath = False Then
            If Not MyLibs.UI.WorkCanceled Then
                TempModInfo.SendModToGame(TempBasePath, TempGame)
                MyLibs.UI.IncreaseWorkProgressValue(1)
            End If

            If IO.Directory.Exists(TempBasePath) Then
                Try
                    ' If the folder cannot be deleted, the error is shown and the application
                    ' ends.
                    MyLibs.Files.DeleteDirectoryAndItsContents(TempBasePath, False)
                Catch ex As Exception
                    Dim ErrorMessage As String = "Could not erase folder: " & TempBasePath & " please try to manually deleting it or rebooting the computer." & vbNewLine & "Error: " & ex.Message
                    MsgBox(ErrorMessage)
                    End
                End Try
            End If
        End If

        ' Reopening lets the user keep comparing and packing after this pack.
        ZipA.OpenFile(ModA)
        ZipB.OpenFile(ModB)

        MyLibs.UI.EndWorkingPanel()
    End Sub

    ''' <summary>
    ''' Base path and file name are joined by plain concatenation, so the base path must end with
    ''' its own separator. For "def\x.sii" the folder base &amp; "def\" is created before writing.
    ''' </summary>
    Public Sub GenerateBaseContent(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, TempBasePath As String, TempTextDataForMergedFile As List(Of String), TempFileName As String)
        If Not Directory.Exists(TempBasePath) Then
            System.IO.Directory.CreateDirectory(TempBasePath)
        End If

        Dim TempFilePath As String = ""
        If TempFileName.Contains("\") Then
            TempFilePath = TempFileName.Substring(0, TempFileName.LastIndexOf("\") + 1)
        Else
            TempFilePath = ""
        End If

        If Not Directory.Exists(TempBasePath & TempFilePath) Then
            System.IO.Directory.CreateDirectory(TempBasePath & TempFilePath)
        End If

        Dim TempFinalFileContent As String = ""
        For Each TempLine As String In TempTextDataForMergedFile
            ' Each line, the last included, is followed by a newline.
            TempFinalFileContent &= TempLine & vbNewLine
        Next
        ' Any existing file at this path is overwritten.
        File.WriteAllText(TempBasePath & TempFileName, TempFinalFileContent)

    End Sub
End Class
