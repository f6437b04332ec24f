Imports System.IO

''' <summary>
''' Controller for the map editor helper. It finds map sectors changed in the editor and packs
''' them as a mod.
''' </summary>
Public Class ClassMapEditorHelperPrg
    Public Packer As New ClassMapEditorHelperPackerPrg
    ''' <summary>
    ''' Menu Button to access the parent control to this one.
    ''' </summary>
    ''' <remarks></remarks>
    Private MenuButton As MyControlMenuButton

    ''' <summary>
    ''' Its back button returns to the main mods menu, not to the helper's own menu.
    ''' </summary>
    Public Sub New()
        MenuButton = New MyControlMenuButton("Mods &Menu")
        MenuButton.Dock = DockStyle.Right
    End Sub

    ''' <summary>
    ''' The event handler to handle discontinueing the button when clicked
    ''' </summary>
    ''' <param name="TempMenuButton">The button that was clicked</param>
    ''' <remarks></remarks>
    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToModsMenu()
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("Map Editor Helper", "Transfer data from the editor to the game.", ClassDataMods.EModType.MapEditorHelper, CType(MyLibs.SourceFiles.GetResource("MapEditorHelperIcon"), Image))
    End Function


    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        Dim TempControl As New MyControlToolMapEditorHelper
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

    ''' <summary>
    ''' Same as Start. It exists only as a second entry point.
    ''' </summary>
    Public Sub ShowMenu()
        Start()
    End Sub

    ''' <summary>
    ''' Start packing all the required files
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StartPacking(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, Optional ByVal TempBasePath As String = "")
        'Enable working panel:
        MyLibs.UI.StartWorkingPanel(1, True)

        'Check Base Path
        If TempBasePath = "" Then
            ' Unlike the other packers, a caller-supplied path still gets zipped and deleted.
            TempBasePath = MyData.ToolsForModders.MapEditorHelper.BasePath
        End If
        If IO.Directory.Exists(TempBasePath) = False Then
            IO.Directory.CreateDirectory(TempBasePath)
        End If

        'Generate content
        GenerateBaseContent(TempModInfo, TempGame, TempBasePath)
        'Generate base files
        TempModInfo.GenerateBaseFiles(TempBasePath)

        If MyLibs.UI.WorkCanceled = False Then
            'Create Zip File.
            TempModInfo.SendModToGame(TempBasePath, TempGame)
            'Add to work progress bar
            MyLibs.UI.IncreaseWorkProgressValue(1)
        End If

        'Delete extra files
        If IO.Directory.Exists(TempBasePath) = True Then
            Try
                MyLibs.Files.DeleteDirectoryAndItsContents(TempBasePath, False)
            Catch ex As Exception
                MsgBox("Could not erase folder: " & TempBasePath & " please try to manually deleting it or rebooting the computer." & vbNewLine & "Error: " & ex.Message)
                End
            End Try
        End If

        'Disable working panel.
        MyLibs.UI.EndWorkingPanel()

    End Sub

    Public Sub GenerateBaseContent(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, TempBasePath As String)
        ' If base.scs is missing, an error is shown but the work below still runs unless
        ' cancelled.
        If IO.File.Exists(MyData.SCS.GameFolder() & "base.scs") Then
            MyData.SCS.BaseFiles.GetSCSBaseFile(MyData.SCS.GameFolder() & "base.scs")
            MyLibs.UI.IncreaseWorkProgressValue(1)
        Else : MyLibs.UI.ShowError("ClassMapEditorHelperPrg.GenerateBaseContent: The file base.scs could not be found in" & vbNewLine & MyData.SCS.GameFolder)
        End If

        If MyLibs.UI.WorkCanceled = False Then

            'Identify the sectors modified:

            'First get all the sectors files from the game
            Dim TempModifiedSectors As New List(Of String)
            ' Only top-level files are listed, and GameFolder() must end with a separator.
            Dim AllMapFiles As List(Of String) = IO.Directory.GetFiles(MyData.SCS.GameFolder() & "base\map\" & MyData.SCS.MapEditFolder).ToList

            'Second lets identify which sectors are modified and create a list of them.
            MyLibs.UI.SetWorkingPanelText("Identifying modified map sectors...")
            MyData.SCS.BaseFiles.LoadAllSCSMapFiles()
            For Each SectorFile In AllMapFiles
                ' Archive keys use forward slashes and have no "base/" prefix, unlike the
                ' Windows path being read.
                Dim TempKey As String = "map/" & MyData.SCS.MapEditFolder & "/" & MyLibs.Files.GetFileNoPath(SectorFile)
                Dim TempEntry As ClassSCSBaseEntry = MyData.SCS.BaseFiles.GetEntry(TempKey)
                ' A sector the game archive lacks counts as modified, so newly created sectors
                ' are included.
                If TempEntry IsNot Nothing Then
                    ' Sectors are compared byte for byte against the extracted archive data.
                    ' Any difference marks the sector as modified.
                    If TempEntry.IsExtractedDataTheSameAs(File.ReadAllBytes(SectorFile)) = False Then
                        TempModifiedSectors.Add(SectorFile)
                    End If
                Else
                    TempModifiedSectors.Add(SectorFile)
                End If
                ' Cancelling stops the scan, but sectors already found are still copied below.
                If MyLibs.UI.WorkCanceled = True Then Exit For
            Next

            'Third if there are sectors found we will generate the folder.
            If TempModifiedSectors.Count > 0 Then
                'Create the folder.
                If Directory.Exists(TempBasePath & "map\" & MyData.SCS.MapEditFolder) = False Then
                    Directory.CreateDirectory(TempBasePath & "map\" & MyData.SCS.MapEditFolder)
                End If
                'Populate files into folder.
                For Each SectorFile In TempModifiedSectors
                    Dim TempName As String = MyLibs.Files.GetFileNoPath(SectorFile)
                    ' File.Copy is called without overwrite, so the target folder must not
                    ' already hold a file of that name.
                    File.Copy(SectorFile, TempBasePath & "map\" & MyData.SCS.MapEditFolder & "\" & TempName)
                Next

                ' Copies every top-level file in base\map\ into the mod's map folder, but only
                ' when at least one sector changed.
                Dim FilesInBase As List(Of String) = Directory.EnumerateFiles(MyData.SCS.GameFolder & "base\map\", "*.*").ToList
                For Each ExistingFile As String In FilesInBase
                    ' Taking the text after the last backslash gives the file name, e.g.
                    ' "C:\g\base\map\x.mbd" gives "x.mbd".
                    File.Copy(ExistingFile, TempBasePath & "map\" & ExistingFile.Substring(ExistingFile.LastIndexOf("\") + 1))
                Next
            End If
        End If
    End Sub
End Class
