Imports System.IO

''' <summary>
''' Screen controller that packs one drivers mod into a zip in the game's mod folder.
''' </summary>
Public Class ClassDriversModPackModPrg
    ''' <summary>
    ''' Menu Button to access the parent control to this one.
    ''' </summary>
    ''' <remarks></remarks>
    Private MenuButton As MyControlMenuButton

    Public Sub New()
        MenuButton = New MyControlMenuButton("Drivers &Menu")
        MenuButton.Dock = DockStyle.Right
    End Sub

    ''' <summary>
    ''' The event handler to handle discontinueing the button when clicked
    ''' </summary>
    ''' <param name="TempMenuButton">The button that was clicked</param>
    ''' <remarks></remarks>
    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToDriversModMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        Dim TempControl As New MyControlModDriverPackModSelector
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

    Public Sub StartPacking(ByRef TempMod As ClassDataModsDriversMod, TempGame As ClassSCS.EGame, Optional ByVal TempBasePath As String = "", Optional ByVal TempAddMissingDrivers As Boolean = False)
        ' True when the caller supplies a path. Content is generated there and is neither
        ' zipped nor deleted.
        Dim EditBasePathTextBox As Boolean = False
        'Enable working panel:
        MyLibs.UI.StartWorkingPanel(2, True)

        'Check Base Path
        If TempBasePath = "" Then
            TempBasePath = MyData.Mods.Drivers.BasePath
        Else
            EditBasePathTextBox = True
        End If

        'Generate base content
        MyData.Mods.Drivers.GenerateBaseContent(TempMod, TempGame, TempBasePath, TempAddMissingDrivers)

        'Add to work progress bar.
        MyLibs.UI.IncreaseWorkProgressValue(1)

        'Make Zip File:
        If EditBasePathTextBox = False Then

            If MyLibs.UI.WorkCanceled = False Then
                ' Progress still advances on cancel, so the bar always ends at its two steps.
                Try
                    SendModToGame(TempMod, TempBasePath, TempGame)
                Catch ex As Exception
                    MsgBox("Could not create the mod zip file: " & ex.Message)
                    MyLibs.UI.WorkCanceled = True
                End Try
            End If
            'Add to work progress bar
            MyLibs.UI.IncreaseWorkProgressValue(1)

            'Delete extra files
            Try
                MyLibs.Files.DeleteDirectoryAndItsContents(TempBasePath, False)
            Catch ex As Exception
                MsgBox("Could not erase folder: " & TempBasePath & " please try to manually deleting it or rebooting the computer.")
                End
            End Try

        End If

        'Disable working panel.
        MyLibs.UI.EndWorkingPanel()

    End Sub

    Private Sub SendModToGame(ByRef TempMod As ClassDataModsDriversMod, TempPath As String, TempGame As ClassSCS.EGame)
        Dim TempFileName As String = ""
        ' Built by string concatenation, so ModFolder(TempGame) must end with a path
        ' separator.
        TempFileName = MyData.SCS.ModFolder(TempGame) & TempMod.NameForPack & ".zip"
        If File.Exists(TempFileName) = True Then
            ' CreateFromDirectory throws if the destination already exists, so any earlier
            ' archive goes to the recycle bin first. DoEvents keeps the window responsive
            ' meanwhile.
            MyLibs.Files.SendFileToRecycleBin(TempFileName)
            Application.DoEvents()
        End If
        ' False puts the folder's contents at the archive root rather than inside a top-level
        ' folder.
        IO.Compression.ZipFile.CreateFromDirectory(TempPath, TempFileName, IO.Compression.CompressionLevel.Fastest, False)
    End Sub
End Class
