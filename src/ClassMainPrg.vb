Public Class ClassMainPrg
    Public Mods As ClassModsPrg = New ClassModsPrg
    Public Tools As ClassToolsPrg = New ClassToolsPrg
    Public MultiMod As ClassMultiModMainPrg = New ClassMultiModMainPrg
    Public ToolsForModders As ClassToolsForModdersPrg = New ClassToolsForModdersPrg
    Public Developer As ClassDeveloperPrg = New ClassDeveloperPrg

    ''' <summary>
    ''' Me(True) makes sure the folder exists before returning the path, and Me(False) only returns
    ''' it. The path is fixed and ends with a backslash so callers can append file names directly.
    ''' </summary>
    Default Public ReadOnly Property TempFolder(ByVal TempCreateFolder As Boolean) As String
        Get
            If TempCreateFolder Then CreateTempFolder()
            Return If(Environment.OSVersion.Platform = PlatformID.Unix, IO.Path.GetTempPath, "C:\") & "BensEasyModderBEMTempFolder\"
        End Get
    End Property
    ''' <summary>
    ''' This public wrapper is the target for the game chooser's GameChosen event and forwards to
    ''' the private handler.
    ''' </summary>
    Public Sub GameHasBeenChosen_EventHandler(ByVal TempGame As ClassSCS.EGame)
        GameHasBeenChosen(TempGame)
    End Sub

    Public Sub Start()
        'Start the data.
        MyData.Initialise()
        'Start the libraries.
        MyLibs.Initialise()
        'Start the Main Menu.
        MainMenu()
    End Sub

#Region "Menu"
    Public Sub ShowMainMenu()
        'Show the MainMenu
        MainMenu()
    End Sub
    Public Sub ShowModsMenu()
        'Show the Mods Menu.
        MyLibs.UI.ShowControl(New MyControlModTypeChooser(), Nothing)
    End Sub
    ''' <summary>
    ''' Groups are built in a fixed order: Mods, Tools, Tools for Modders, then Developer only when
    ''' the "Developer" config value is true. An odd Mods or Tools count gets one blank space, so
    ''' the next delimiter follows an even number of buttons. For example, 3 buttons gives 3 / 2 =
    ''' 1.5 and 3 \ 2 = 1, so a blank is added. The last two groups are never padded.
    ''' </summary>
    Public Function GetMainMenuButtons() As List(Of Control)
        'Get the Main Menu Buttons.

        'Create the list of controls to return.
        Dim Tempbuttons As New List(Of Control)
        ' This one variable is reused as the loop variable in every group, so each list must hold
        ' MyControlModOrToolSelector items.
        Dim TempButton As MyControlModOrToolSelector = Nothing

        'Add the Mods:

        'Mods Delimiter.
        Tempbuttons.Add(New MyControlModOrToolDelimiter("Mods") With {.BackColor = Color.FromArgb(255, 170, 220, 170)})

        'Load the mods buttons.
        Dim ModsButtons As List(Of MyControlModOrToolSelector) = MyCode.Main.Mods.GetMainMenuButtons()

        'Add each Mod Button.
        For Each TempButton In ModsButtons
            ' The group colour overwrites whatever colour the button came with.
            TempButton.BackColor = Color.FromArgb(255, 170, 220, 170)
            Tempbuttons.Add(TempButton)
        Next

        'MOD BLANK BUTTON CREATION.
        If (ModsButtons.Count / 2 <> ModsButtons.Count \ 2) Then Tempbuttons.Add(New MyControlModOrToolBlankSpace())

        'Add the normal Tools:

        'Tools Delimiter.
        Tempbuttons.Add(New MyControlModOrToolDelimiter("Tools") With {.BackColor = Color.LightBlue})

        'Load the tools buttons.
        Dim ToolsButtons = MyCode.Main.Tools.GetMainMenuButtons()

        'Add each tool button.
        For Each TempButton In ToolsButtons
            TempButton.BackColor = Color.LightBlue
            Tempbuttons.Add(TempButton)
        Next

        'TOOLS BLANK BUTTON CREATION.
        If (ToolsButtons.Count / 2 <> ToolsButtons.Count \ 2) Then Tempbuttons.Add(New MyControlModOrToolBlankSpace())

        'Add the tools for modders.

        'Tools for Modders delimiter.
        Tempbuttons.Add(New MyControlModOrToolDelimiter("Tools for Modders") With {.BackColor = Color.Bisque})

        'Load the tools for modders buttons.
        Dim ToolsForModdersButtons = MyCode.Main.ToolsForModders.GetMainMenuButtons()

        'Add each tool for modder to the menu.
        For Each TempButton In ToolsForModdersButtons
            TempButton.BackColor = Color.Bisque
            Tempbuttons.Add(TempButton)
        Next

        'Check if developer is active.
        If CBool(MyData.Config.GetData("Developer", "false")) Then
            'Show the developer functions.

            'Add the developer functions:

            'Developer delimiter.
            Tempbuttons.Add(New MyControlModOrToolDelimiter("Developer") With {.BackColor = Color.LightPink})

            'Load the developer buttons.
            Dim DeveloperButtons = MyCode.Main.Developer.GetMainMenuButtons()

            'Add each developer to the menu.
            For Each TempButton In DeveloperButtons
                TempButton.BackColor = Color.LightPink
                Tempbuttons.Add(TempButton)
            Next
        End If

        'Return the buttons.
        Return Tempbuttons
    End Function

#End Region

#Region "Cleanup"
    ''' <summary>
    ''' Errors are shown in a message box and never thrown, so Cleanup can be called during shutdown
    ''' without raising.
    ''' </summary>
    Public Sub Cleanup()
        'This sub will delete all the temp files previusly created.

        Try

            'Check if the TempFolder Exists.
            If IO.Directory.Exists(Me(True)) Then
                'The temp folder exists.

                'Delete all files.
                Try
                    MyLibs.Files.DeleteDirectoryAndItsContents(Me(True), False)
                Catch ex As Exception
                    MsgBox("ClassMainPrg: Cleanup: Delete Directory Error:" + ex.Message)
                End Try

            End If

        Catch ex As Exception
            'There was an error

            MsgBox("ClassMainPrg: Cleanup: Error: " + ex.Message)
        End Try

    End Sub
#End Region

#Region "Main Menu"
    ''' <summary>
    ''' The chooser reports its choice through GameChosen, and GameHasBeenChosen then sets the game
    ''' and opens the mods menu.
    ''' </summary>
    Private Sub MainMenu()
        'This will show the main menu for the programme.

        'Check if the user has both ATS and ETS 2 installed.
        If MyData.SCS.DoesPlayerHaveATS(False) And MyData.SCS.DoesPlayerHaveETS2(False) Then
            'Yes, both ATS & ETS 2 are installed.

            'Create the game chooser.
            Dim TempGameChooserControl As New MyControlGameChooser
            AddHandler TempGameChooserControl.GameChosen, AddressOf GameHasBeenChosen_EventHandler

            'Show the game chooser.
            MyLibs.UI.ShowControl(TempGameChooserControl, Nothing)

        Else
            'No. Only one game is installed.

            'Create the game chooser.
            Dim TempGameChooserControl As New MyControlGameChooser
            AddHandler TempGameChooserControl.GameChosen, AddressOf GameHasBeenChosen_EventHandler

            'Show the game chooser.
            MyLibs.UI.ShowControl(TempGameChooserControl, Nothing)

        End If
    End Sub
#End Region

#Region "Game Chosen"
    ''' <summary>
    ''' The current game is set before the mods menu opens, so anything started from that menu reads
    ''' the chosen game.
    ''' </summary>
    Private Sub GameHasBeenChosen(ByVal TempGame As ClassSCS.EGame)
        'This sub will be called once the program knows what game we are working on.

        'Set the current game.
        MyData.SCS.CurrentGame = TempGame

        'Show the mods menu.
        MyLibs.UI.ShowModsMenu()
    End Sub
#End Region

#Region "Create Temp Folder"
    ''' <summary>
    ''' This calls Me(False), never Me(True), because Me(True) calls this sub again. If the folder
    ''' cannot be created, End closes the whole program, so callers never get a path to a missing
    ''' folder.
    ''' </summary>
    Private Sub CreateTempFolder()
        'This sub will check if the tempfolder has been created, preventing any crash.

        'Check if the folder exists.
        If Not IO.Directory.Exists(Me(False)) Then
            'Create the directory.

            Try
                'Create the directory.
                IO.Directory.CreateDirectory(Me(False))
            Catch ex As Exception
                MsgBox("ClassMainPrg: Create Directory: " + Me(False) + vbCrLf + vbCrLf + "Error: " + ex.Message)
                End
            End Try

        End If
    End Sub
#End Region
End Class
