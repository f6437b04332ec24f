''' <summary>
''' Runs the UI mod: it shows the mod's menu, saves its data and packs it into a mod. Start reloads
''' MyData.Mods.UI on every call and shows the UI menu, and ReturnToUIModMenu simply calls Start
''' again. StartPacking reads the current game's adviser and map data SII files from the base
''' archives and passes them to MyData.Mods.UI.SetData under game-prefixed keys. GenerateBaseContent
''' then writes out each of the two files whose Modified flag is set. Without a base path the mod is
''' sent to the game and the working folder is deleted; with one it is a test build left on disk.
''' </summary>
Public Class ClassUIModMainPrg

    '-----------------------------------------------------------------------------------
    'This is the main program for the UI mod
    '-----------------------------------------------------------------------------------

    Private Initialised As Boolean = False

    Public RouteAdviser As New ClassUIModRouteAdviserPrg
    Public RouteAdviserMap As New ClassUIModRouteAdviserMapPrg
    Public Pack As New ClassUIModPackPrg

    Private MenuButton As New MyControlMenuButton("&Mods Menu") With {.Dock = DockStyle.Right}

    '-----------------------------------------------------------------------------------
    'Program Start
    '-----------------------------------------------------------------------------------
    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        ' This handler is never removed. The Initialised flag in Start makes sure it is added only
        ' once, so repeated returns to this menu do not stack handlers.
        MyLibs.UI.ReturnToModsMenu()
    End Sub

    Public Sub Start()
        ' The flag guards only the subscription. Loading the data and showing the menu happen on
        ' every call.
        If Initialised = False Then
            AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
            Initialised = True
        End If

        ' The data is reloaded on every call, including each return through ReturnToUIModMenu.
        MyData.Mods.UI.Load()

        MyLibs.UI.ShowControl(New MyControlUIMenu, MenuButton)
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("U.I.", "Modify the user interface.", ClassDataMods.EModType.UI, MyLibs.SourceFiles.GetResource("UIIcon"))
    End Function

    '-----------------------------------------------------------------------------------
    'Saving the mod
    '-----------------------------------------------------------------------------------
    Public Sub Save()
        MyData.Mods.UI.Save()
    End Sub

    '-----------------------------------------------------------------------------------
    'Going back to the UI menu.
    '-----------------------------------------------------------------------------------
    Public Sub ReturnToUIModMenu()
        Start()
    End Sub

    '-----------------------------------------------------------------------------------
    'Createing the mod
    '-----------------------------------------------------------------------------------
    Public Sub StartPacking(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, Optional ByVal TempBasePath As String = "")
        Dim Testing As Boolean = False
        Dim SIIFile As ClassSCSSIIFile
        Dim SIIFile2 As ClassSCSSIIFile
        Dim TempSIIFiles As Dictionary(Of String, ClassSCSSIIFile)

        ' The three progress steps are content, base files and sending to the game.
        MyLibs.UI.StartWorkingPanel(3)

        If TempBasePath = "" Then
            TempBasePath = MyData.Mods.UI.BasePath
        Else
            Testing = True
        End If

        TempModInfo.DefaultModImage = MyLibs.SourceFiles.GetResource("UIModBack")

        SIIFile = New ClassSCSSIIFile
        ' The New instances on the previous lines are replaced right away by files read from
        ' base.scs and def.scs. Those files come from MyData.SCS.CurrentGame, not from TempGame.
        SIIFile = MyLibs.SCS.GetSCSSIIFileFromBase("base.scs", MyData.SCS.CurrentGame, "ui/adviser.sii")
        SIIFile2 = New ClassSCSSIIFile
        SIIFile2 = MyLibs.SCS.GetSCSSIIFileFromBase("def.scs", MyData.SCS.CurrentGame, "def/map_data.sii")
        ' Each key joins the game name with the file's path. GenerateBaseContent looks the files
        ' up with the same pattern, so both places must use the same current game.
        TempSIIFiles = New Dictionary(Of String, ClassSCSSIIFile) From {{MyData.SCS.CurrentGame.ToString & "_Base_ui_adviser_sii", SIIFile},
                                                                        {MyData.SCS.CurrentGame.ToString & "_Base_def_map_data_sii", SIIFile2}}
        ' SetData gets the same file objects that GenerateBaseContent writes, so any edits it
        ' makes to them end up in the mod.
        MyData.Mods.UI.SetData(TempSIIFiles)

        GenerateBaseContent(TempModInfo, TempGame, TempBasePath, TempSIIFiles)
        MyLibs.UI.IncreaseWorkProgressValue(1)

        TempModInfo.GenerateBaseFiles(TempBasePath)
        MyLibs.UI.IncreaseWorkProgressValue(1)


        If Not Testing Then
            If Not MyLibs.UI.WorkCanceled Then
                TempModInfo.SendModToGame(TempBasePath, TempGame)
                MyLibs.UI.IncreaseWorkProgressValue(1)
            End If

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
    ''' Both keys must be in the dictionary or the lookup throws KeyNotFoundException. A file whose
    ''' Modified flag is false is not written, so the mod then lacks that file. Paths are joined by
    ''' plain concatenation, so TempBasePath must end with a separator.
    ''' </summary>
    Public Sub GenerateBaseContent(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, TempBasePath As String, ByRef TempSIIFiles As Dictionary(Of String, ClassSCSSIIFile))
        If IO.Directory.Exists(TempBasePath) = False Then
            IO.Directory.CreateDirectory(TempBasePath)
        End If

        Dim SIIFile1 As ClassSCSSIIFile
        SIIFile1 = TempSIIFiles(MyData.SCS.CurrentGame.ToString & "_Base_ui_adviser_sii")
        If SIIFile1.Modified Then
            If IO.Directory.Exists(TempBasePath & "ui") = False Then
                IO.Directory.CreateDirectory(TempBasePath & "ui")
            End If
            ' The file is written to ui\adviser.sii, the same relative path it was read from, so
            ' the mod mirrors the archive's folder layout.
            IO.File.WriteAllText(TempBasePath & "ui\adviser.sii", SIIFile1.GetModifiedText)
        End If

        Dim SIIFile2 As ClassSCSSIIFile
        SIIFile2 = TempSIIFiles(MyData.SCS.CurrentGame.ToString & "_Base_def_map_data_sii")
        If SIIFile2.Modified Then
            If IO.Directory.Exists(TempBasePath & "def") = False Then
                IO.Directory.CreateDirectory(TempBasePath & "def")
            End If
            IO.File.WriteAllText(TempBasePath & "def\map_data.sii", SIIFile2.GetModifiedText)
        End If
    End Sub

End Class
