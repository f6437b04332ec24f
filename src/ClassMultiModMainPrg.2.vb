Imports System.IO

Public Class ClassMultiModMainPrg
    'The menu button
    Private MenuButton As New MyControlMenuButton("Mods &Menu", Nothing) With {.Dock = DockStyle.Right}

    'Return to the menu
    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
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

    ''' <summary>
    ''' Start the process sending a mod to the game
    ''' </summary>
    ''' <param name="TempGame">The game we want to send the mod to</param>
    ''' <param name="TempBasePath">Optional a different path for the mod. used to create the mod in startup</param>
    Public Sub StartPacking(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, Optional TempBasePath As String = "")
        Dim TempPublishAlways As Boolean = False 'Set when a custom basepath is given; the mod is then not sent to the game

        ' The total starts at three fixed steps. Each archive's entry count is then added below.
        MyLibs.UI.StartWorkingPanel(3, True, Nothing, True)

        'Calculate work
        For Each TempArchivePath In MyData.Tools.MultiMod.ModArchivesToPack
            ' Archives are opened here only to count entries. Missing archives add nothing, and
            ' GenerateBaseContent reports them later.
            Dim TempModArchive As New ClassZipFile
            If File.Exists(TempArchivePath) Then
                TempModArchive.OpenFile(TempArchivePath)
                MyLibs.UI.AddToWorkProgressTotal(TempModArchive.Files.Count)
                TempModArchive.CloseFile()
            End If
        Next

        If TempBasePath = "" Then
            'Use the default multi mod folder
            TempBasePath = MyData.Tools.MultiMod.BasePath
        Else
            'A custom basepath was given
            TempPublishAlways = True
        End If
        'Create the folder if it doesn't exist
        If Not Directory.Exists(TempBasePath) Then Directory.CreateDirectory(TempBasePath)

        ' Archive content is extracted before the base files are generated into the same folder.
        GenerateBaseContent(TempModInfo, TempGame, TempBasePath)

        MyLibs.UI.IncreaseWorkProgressValue(1)

        'Add the default ModImage
        TempModInfo.DefaultModImage = MyLibs.SourceFiles.GetResource("MultiModModBack")
        'Generate all base files, manifest, info and description, config file
        TempModInfo.GenerateBaseFiles(TempBasePath)

        MyLibs.UI.IncreaseWorkProgressValue(1)

        ' With a custom base path, the folder is neither sent to the game nor deleted.
        If TempPublishAlways = False Then
            'Create the mod file and send it to the mod folder
            If Not MyLibs.UI.WorkCanceled Then
                TempModInfo.SendModToGame(TempBasePath, TempGame)

                MyLibs.UI.IncreaseWorkProgressValue(1)
            End If

            'Delete all the files in the Game files folder
            If Directory.Exists(TempBasePath) Then
                Try
                    MyLibs.Files.DeleteDirectoryAndItsContents(TempBasePath, False)
                Catch TempException As Exception
                    ' After this message the whole application ends through End.
                    MsgBox("Could not erase folder: " & TempBasePath & " please try to manually deleting it or rebooting the computer." & vbCrLf & "Error: " & TempException.Message)
                    End
                End Try
            End If
        End If

        MyLibs.UI.EndWorkingPanel()
    End Sub

    ''' <summary>
    ''' Archives are processed in list order, and existing files are never overwritten. For a shared
    ''' path, the earliest archive wins.
    ''' </summary>
    Public Sub GenerateBaseContent(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, TempBasePath As String)
        For Each TempModArchivePath In MyData.Tools.MultiMod.ModArchivesToPack
            Dim TempModArchive As New ClassZipFile
            If File.Exists(TempModArchivePath) Then
                TempModArchive.OpenFile(TempModArchivePath)
                For Each TempFile As String In TempModArchive.Files
                    ' Root-level entries and directory entries are skipped but still counted. For
                    ' example, def/world/a.sii goes to TempBasePath & "def\world\".
                    If TempFile.Contains("/") AndAlso Not TempFile.EndsWith("/") Then
                        Dim TempSubFolder As String = TempFile.Substring(0, TempFile.LastIndexOf("/") + 1)
                        Dim TempDestFolder As String = TempBasePath & TempSubFolder.Replace("/", "\")
                        ' Entries that resolve outside the base path, such as ones containing
                        ' "..\", are skipped but still counted, so the progress total matches.
                        If Not IsInsideFolder(TempBasePath, TempDestFolder) OrElse Not IsInsideFolder(TempBasePath, TempDestFolder & TempFile.Substring(TempFile.LastIndexOf("/") + 1)) Then
                            MyLibs.UI.IncreaseWorkProgressValue(1)
                            Continue For
                        End If
                        If Not Directory.Exists(TempDestFolder) Then Directory.CreateDirectory(TempDestFolder)
                        If Not File.Exists(TempDestFolder & TempFile.Substring(TempFile.LastIndexOf("/") + 1)) Then 'First come first served
                            TempModArchive.ExtractFile(TempFile, TempDestFolder)
                        End If
                    End If
                    MyLibs.UI.IncreaseWorkProgressValue(1)
                Next
                TempModArchive.CloseFile()
            Else
                ' A missing archive is reported and skipped. Its entries were never added to the
                ' total.
                MyLibs.UI.ShowError("ClassMultiModMainPrg:GenerateBaseContent: File not found: " & TempModArchivePath)
            End If
        Next
    End Sub

    Private Function IsInsideFolder(TempFolder As String, TempPath As String) As Boolean
        ' An empty folder means the current directory.
        Dim TempFullFolder As String = Path.GetFullPath(If(TempFolder = "", ".", TempFolder))
        ' The trailing separator stops C:\mods from matching C:\mods2\x.
        If Not TempFullFolder.EndsWith(Path.DirectorySeparatorChar.ToString()) Then TempFullFolder &= Path.DirectorySeparatorChar
        Dim TempFullPath As String = Path.GetFullPath(TempPath)
        ' Case-insensitive, matching Windows path rules.
        Return TempFullPath.StartsWith(TempFullFolder, StringComparison.OrdinalIgnoreCase)
    End Function
End Class
