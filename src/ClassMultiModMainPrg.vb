''' <summary>
''' Builds one mod out of several mod archives and shows the tool's screen. Start wires the menu
''' button and shows the multi-mod control. StartPacking first sizes the progress bar from the
''' archives' entry counts, then has GenerateBaseContent extract all archives into a working folder,
''' adds the mod's base files, sends the result to the game and deletes the folder. When
''' StartPacking is given a base path, the run is a test: the built folder stays on disk and nothing
''' is sent. Both passes read the archive list from MyData.Tools.MultiMod, so the progress total
''' only matches if the list does not change between them.
''' </summary>
Public Class ClassMultiModMainPrg

    '-----------------------------------------------------------------------------------
    'This is the main program for the mod that merges multiple mods into one.
    '-----------------------------------------------------------------------------------

    '-----------------------------------------------------------------------------------
    'General
    '-----------------------------------------------------------------------------------
    Private MenuButton As New MyControlMenuButton("Mods &Menu") With {.Dock = DockStyle.Right}
    Public Sub New()
    End Sub

    '-----------------------------------------------------------------------------------
    'Program Start
    '-----------------------------------------------------------------------------------
    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        ' Removing the handler here pairs with the AddHandler in Start, so the next Start does not
        ' stack a second subscription on the same button.
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToModsMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler

        MyLibs.UI.ShowControl(New MyControlToolMultiMod, MenuButton)
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("Multi Mod", "Create a single mod of multiple mods.", ClassDataMods.EModType.MultiMod, MyLibs.SourceFiles.GetResource("MultiModIcon"))
    End Function

    '-----------------------------------------------------------------------------------
    'Createing the mod
    '-----------------------------------------------------------------------------------
    Public Sub StartPacking(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, Optional ByVal TempBasePath As String = "")
        Dim Testing As Boolean = False

        ' These three fixed steps are base content, base files and sending to the game. The
        ' archive entries counted below are added on top, one for each entry ticked in
        ' GenerateBaseContent.
        MyLibs.UI.StartWorkingPanel(3)

        ' This counting pass opens each existing archive only to add its entry count to the
        ' progress total. Missing archives are skipped here and reported later in
        ' GenerateBaseContent.
        For Each Archive As String In MyData.Tools.MultiMod.ModArchivesToPack
            Dim ZipFile As New ClassZipFile

            If IO.File.Exists(Archive) Then
                ZipFile.OpenFile(Archive)
                MyLibs.UI.AddToWorkProgressTotal(ZipFile.Files.Count)
                ZipFile.CloseFile()
            End If
        Next

        ' An empty path means a real build into the tool's own base path. Any other path marks a
        ' test run, which stops once the files are built, with no SendModToGame and no deletion.
        If TempBasePath = "" Then
            TempBasePath = MyData.Tools.MultiMod.BasePath
        Else
            Testing = True
        End If
        If IO.Directory.Exists(TempBasePath) = False Then
            IO.Directory.CreateDirectory(TempBasePath)
        End If

        GenerateBaseContent(TempModInfo, TempGame, TempBasePath)
        MyLibs.UI.IncreaseWorkProgressValue(1)

        TempModInfo.DefaultModImage = MyLibs.SourceFiles.GetResource("MultiModModBack")
        TempModInfo.GenerateBaseFiles(TempBasePath)
        MyLibs.UI.IncreaseWorkProgressValue(1)


        If Not Testing Then
            ' A cancel skips sending to the game, but the working folder is still deleted below.
            If Not MyLibs.UI.WorkCanceled Then
                TempModInfo.SendModToGame(TempBasePath, TempGame)
                MyLibs.UI.IncreaseWorkProgressValue(1)
            End If

            ' If the working folder cannot be deleted, the path and error are shown and End then
            ' stops the whole application.
            If IO.Directory.Exists(TempBasePath) Then
                Try
                    MyLibs.Files.DeleteDirectoryAndItsContents(TempBasePath, False)
                Catch ex As Exception
                    MsgBox("Could not erase folder: " & TempBasePath & " please try to manually deleting it or rebooting the computer." & vbNewLine & "Error: " & ex.Message)
                    End
                End Try
            End If
        End If

        MyLibs.UI.EndWorkingPanel()
    End Sub

    ''' <summary>
    ''' Extracts every file entry of every listed archive under the base path and keeps the
    ''' archive's folder layout. Entries without "/" (top-level files) and entries ending in "/"
    ''' (folder entries) are not extracted, but every entry still advances the progress bar by one.
    ''' The base path is joined by plain concatenation, so it must end with a separator.
    ''' </summary>
    Public Sub GenerateBaseContent(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, TempBasePath As String)
        For Each ModArchive As String In MyData.Tools.MultiMod.ModArchivesToPack
            Dim ZipFile As New ClassZipFile

            If IO.File.Exists(ModArchive) Then
                ZipFile.OpenFile(ModArchive)

                For Each ArchiveFile As String In ZipFile.Files
                    If ArchiveFile.Contains("/") AndAlso ArchiveFile.EndsWith("/") = False Then
                        Dim FolderOnly As String
                        Dim NewFolder As String
                        ' For example, "def/city/a.sii" gives FolderOnly "def/city/". With base
                        ' "C:\Work\", NewFolder is "C:\Work\def\city\".
                        FolderOnly = ArchiveFile.Substring(0, ArchiveFile.LastIndexOf("/") + 1)
                        NewFolder = TempBasePath & FolderOnly.Replace("/", "\")
                        ' Both the folder and the final file path are checked, so an entry whose
                        ' path climbs out with ".." is reported and skipped instead of being
                        ' written outside the base path.
                        If IsInsideBasePath(TempBasePath, NewFolder) AndAlso IsInsideBasePath(TempBasePath, NewFolder & ArchiveFile.Substring(ArchiveFile.LastIndexOf("/") + 1)) Then
                            If IO.Directory.Exists(NewFolder) = False Then
                                IO.Directory.CreateDirectory(NewFolder)
                            End If
                            ' Existing files are not overwritten, so when two archives hold the
                            ' same path, the one listed first wins.
                            If IO.File.Exists(NewFolder & ArchiveFile.Substring(ArchiveFile.LastIndexOf("/") + 1)) = False Then
                                ZipFile.ExtractFile(ArchiveFile, NewFolder)
                            End If
                        Else
                            MyLibs.UI.ShowError("ClassMultiModMainPrg:GenerateBaseContent: Invalid path in archive: " & ArchiveFile)
                        End If
                    End If

                    MyLibs.UI.IncreaseWorkProgressValue(1)
                Next

                ZipFile.CloseFile()
            Else
                MyLibs.UI.ShowError("ClassMultiModMainPrg:GenerateBaseContent: File not found: " & ModArchive)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Resolves both paths to full form and checks, ignoring case, that the target starts with the
    ''' base. An empty base stands for the current folder and gets a trailing separator added. A
    ''' non-empty base is compared as given, so it needs its own trailing separator to keep a
    ''' sibling folder with the same name prefix from matching. Any exception from GetFullPath
    ''' counts as outside.
    ''' </summary>
    Private Function IsInsideBasePath(TempBasePath As String, TempPath As String) As Boolean
        Try
            Dim BaseFull As String = IO.Path.GetFullPath(If(TempBasePath = "", ".\", TempBasePath))
            Dim TargetFull As String = IO.Path.GetFullPath(If(TempPath = "", ".\", TempPath))
            If TempBasePath = "" AndAlso Not BaseFull.EndsWith(IO.Path.DirectorySeparatorChar) Then
                BaseFull &= IO.Path.DirectorySeparatorChar
            End If
            Return TargetFull.StartsWith(BaseFull, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
