''' <summary>
''' Shows the new-profile screen and packs a mod built from the new-profile data. StartPacking
''' replaces the shared new-profile data with a freshly loaded instance and lets it generate the mod
''' content. It then adds the base files and, unless a base path was passed for a test run, sends
''' the mod to the game and deletes the working folder.
''' </summary>
Public Class ClassNewProfileModMainPrg

    '-----------------------------------------------------------------------------------
    'This is the main program for the mod that starts a new profile with more money and xp
    '-----------------------------------------------------------------------------------

    '-----------------------------------------------------------------------------------
    'General
    '-----------------------------------------------------------------------------------
    Private MenuButton As New MyControlMenuButton("&Mods Menu") With {.Dock = DockStyle.Right}
    Public Sub New()
    End Sub

    '-----------------------------------------------------------------------------------
    'Program Start
    '-----------------------------------------------------------------------------------
    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        ' Unsubscribing on click pairs with the AddHandler in Start, so coming back to this screen
        ' later does not leave two handlers on the button.
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToModsMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler

        MyLibs.UI.ShowControl(New MyControlNewProfileModMain, MenuButton)
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("New Profile Money + XP", "Start a new profile with lots of money and XP.", ClassDataMods.EModType.NewProfileMoneyXP, MyLibs.SourceFiles.GetResource("MoneyXPIcon"))
    End Function

    '-----------------------------------------------------------------------------------
    'Createing the mod
    '-----------------------------------------------------------------------------------
    Public Sub StartPacking(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, Optional ByVal TempBasePath As String = "")
        Dim Testing As Boolean = False
        Dim NewProfileMod As ClassDataModsNewProfile

        ' The two progress steps are content generation and sending to the game. GenerateBaseFiles
        ' does not advance the bar here.
        MyLibs.UI.StartWorkingPanel(2)

        If TempBasePath = "" Then
            TempBasePath = MyData.Mods.NewProfile.BasePath
        Else
            Testing = True
        End If

        ' A new instance is loaded and stored on MyData.Mods.NewProfile, replacing the previous
        ' instance instead of reusing it.
        NewProfileMod = New ClassDataModsNewProfile
        NewProfileMod.Load()
        MyData.Mods.NewProfile = NewProfileMod

        MyData.Mods.NewProfile.GenerateBaseContent(TempModInfo, TempGame, TempBasePath)
        MyLibs.UI.IncreaseWorkProgressValue(1)

        TempModInfo.GenerateBaseFiles(TempBasePath)

        If Not Testing Then
            If Not MyLibs.UI.WorkCanceled Then
                TempModInfo.SendModToGame(TempBasePath, TempGame)
                MyLibs.UI.IncreaseWorkProgressValue(1)
            End If

            If IO.Directory.Exists(TempBasePath) Then
                Try
                    ' If the folder cannot be deleted, the message is shown and End terminates the
                    ' application.
                    MyLibs.Files.DeleteDirectoryAndItsContents(TempBasePath, False)
                Catch ex As Exception
                    MsgBox("Could not erase folder: " & TempBasePath & " please try to manually deleting it or rebooting the computer." & vbNewLine & "Error: " & ex.Message)
                    End
                End Try
            End If
        End If

        MyLibs.UI.EndWorkingPanel()
    End Sub

End Class
