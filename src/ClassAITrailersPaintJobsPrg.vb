Public Class ClassAITrailersPaintJobsPrg
    'This class will create all the necessary files for the AI Trailer Paint Jobs.

#Region "Menu Button"
    ''' <summary>
    ''' One button is shared across Start calls. Start adds the handler and a click removes it.
    ''' </summary>
    Private MenuButton As New MyControlMenuButton("Mods &Menu", Nothing) With {.Dock = DockStyle.Right}
    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        'Unsubscribe to the event.
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler

        'Show the mods menu.
        MyLibs.UI.ReturnToModsMenu()
    End Sub
#End Region

#Region "Start"
    Public Sub Start()
        'Start by showing the Control.

        'Subscribe to menu button event handler.
        AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        Dim TempControl As New MyControlAITrailersPaintJobs
        'Show the control.
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub
#End Region

    Public Function GetMenuButton() As MyControlModOrToolSelector
        'This will return the mod & tool selector for the menu.

        Return New MyControlModOrToolSelector("A.I. Trailers Paint Jobs", "Create a.i. trailers paint jobs.", ClassDataMods.EModType.AITrailersPaintJobs, MyLibs.SourceFiles.GetResource("AITrailerPaintJobIcon"))
    End Function

#Region "Start Packing"
    ''' <summary>
    ''' The working panel starts at 3 steps: base content, mod info, and send to game.
    ''' GenerateBaseContent adds one step per trailer. A non-empty TempBasePath marks a multimod,
    ''' where the caller owns the folder, so nothing is sent or deleted here.
    ''' </summary>
    Public Sub StartPacking(ByRef TempModInfo As ClassModInfo, ByVal TempGame As ClassSCS.EGame, Optional ByVal TempBasePath As String = "")
        'This sub will start the packing process of the Trailer Paint Jobs.
        'Please see the template form the base folder for more information.

        Dim TempCancelBasePathRemoval As Boolean = False

        'Start the working panel.
        MyLibs.UI.StartWorkingPanel(3, True, Nothing, True)

        'Load the Base Path.
        If TempBasePath = "" Then
            TempBasePath = MyData.Mods.AITrailersPaintJob.BasePath
        Else
            'This is a multimod.
            TempCancelBasePathRemoval = True
        End If

        'Generate the Base content in base folder.
        GenerateBaseContent(TempModInfo, TempGame, TempBasePath)
        MyLibs.UI.IncreaseWorkProgressValue(1)

        'Set the category of the truck skin.
        TempModInfo.DefaultModImage = MyLibs.SourceFiles.GetResource("AITrailersPaintJobsModBack")
        TempModInfo.Category = ClassModInfo.ECategories.PaintJobs

        'Generate the Mod Info File.
        TempModInfo.GenerateBaseFiles(TempBasePath)
        MyLibs.UI.IncreaseWorkProgressValue(1)

        If Not TempCancelBasePathRemoval Then
            'This is not a multimod.

            'Send the content to the game.
            If Not MyLibs.UI.WorkCanceled Then
                ' Sending is skipped when the work is cancelled, but the base folder is still
                ' deleted afterwards.
                TempModInfo.SendModToGame(TempBasePath, TempGame)
                MyLibs.UI.IncreaseWorkProgressValue(1)
            End If

            'Delete the base folder contents.
            DeleteBaseFolderContents(TempBasePath)

        End If

        'Finished.
        MyLibs.UI.EndWorkingPanel()
    End Sub

    ''' <summary>
    ''' The contents must go so the next mod does not pick up these files. If deletion fails, End
    ''' closes the program rather than continuing with a dirty folder.
    ''' </summary>
    Private Sub DeleteBaseFolderContents(TempBasePath As String)
        'This sub will delete the contents of the base folder so the next mod won't be conflicting.

        Try
            If IO.Directory.Exists(TempBasePath) Then
                MyLibs.Files.DeleteDirectoryAndItsContents(TempBasePath, False)
            End If
        Catch ex As Exception
            MyLibs.UI.ShowError("ClassAITrailersPaintJobsPrg.DeleteBaseFolderContents: Could not erase folder: " + TempBasePath + " please try to manually deleting it or rebooting the computer." + vbCrLf + "Error: " + ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' If the base folder cannot be created, this returns early without writing any trailer files.
    ''' </summary>
    Public Sub GenerateBaseContent(ByRef TempModInfo As ClassModInfo, ByVal TempGame As ClassSCS.EGame, ByVal TempBasePath As String)
        'This sub will get the base folder ready for the mod packing.
        'Please see the template form the base folder for more information.

        'Integrity check. Make sure the Base Path exists, has not been deleted.

        Try
            'Check if the Base Path Exists.
            If Not IO.Directory.Exists(TempBasePath) Then
                'The Base Path does not exist.

                IO.Directory.CreateDirectory(TempBasePath)
            End If
        Catch ex As Exception
            'Error: could not create the directory.

            MyLibs.UI.ShowError("ClassAITrailersPaintJobsPrg.GenerateBaseContent: Error creating folder: " + TempBasePath + vbCrLf + "Error: " + ex.Message)
            Exit Sub
        End Try

        'Add trailer paint jobs to work progress.
        MyLibs.UI.AddToWorkProgressTotal(MyData.Mods.AITrailersPaintJob.Trailers.Count)

        'Add trailer paint jobs.
        For Each TempTrailer In MyData.Mods.AITrailersPaintJob.Trailers
            'Check if the trailer had the option checked.
            If TempTrailer.Value.IncludeInMod Then

                'Store and create the need folders.

                'The folder where the paint job belongs.
                Dim TheTempFolder As String =
                    TempBasePath + MyData.SCS.BaseFolders.AITrailersCompaniesSiiFiles(TempTrailer.Value.TrailerType, ClassSCS.EGame.NotSet).Replace("/", "\")

                'The folder where the tobj file belongs.
                Dim TobjFileFolder As String = TempBasePath + MyData.SCS.BaseFolders.AITrailersCompaniesTobjFiles(TempTrailer.Value.TrailerType, ClassSCS.EGame.NotSet).Replace("/", "\")

                'The relative folder for the tobj file.
                Dim TobjRelatedFolder As String = "/" + MyData.SCS.BaseFolders.AITrailersCompaniesTobjFiles(TempTrailer.Value.TrailerType, ClassSCS.EGame.NotSet).Replace("\", "/")

                'Get the paint job template.
                Dim TempPaintJobTemplate As String = MyData.Res.AI_Trailers_Paint_Jobs_Defs.GetDefFile(TempTrailer.Value.TrailerType, ClassSCS.EGame.NotSet)

                'Edit the template.
                TempPaintJobTemplate = TempPaintJobTemplate.Replace("[TobjFileName]", TempTrailer.Value.NameForMod + ".tobj")

                ' Disk paths use backslashes. TobjRelatedFolder uses a leading slash and forward
                ' slashes because it is the path written inside the tobj. BaseFolders results must
                ' end with a separator because names are appended directly. The template only gets
                ' the tobj file name, with no folder.
                Dim TempSIIFilePath As String = TheTempFolder + TempTrailer.Value.NameForMod + ".sii"

                'Save the template.
                If Not IO.Directory.Exists(TheTempFolder) Then
                    ' CreateDirectory also creates any missing parent folders.
                    IO.Directory.CreateDirectory(TheTempFolder)
                End If
                IO.File.WriteAllText(TempSIIFilePath, TempPaintJobTemplate)

                ' Each Replaces name gets an identical copy of the definition. Slashes are
                ' normalised after joining, so entries may contain subfolders.
                For Each TempReplace In TempTrailer.Value.Replaces
                    Dim TempReplacePath As String = (TheTempFolder + TempReplace + ".sii").Replace("/", "\")
                    IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(TempReplacePath))
                    IO.File.WriteAllText(TempReplacePath, TempPaintJobTemplate)
                Next

                'Generate the Tobj File:

                'Create the file.
                Dim TobjFile As New ClassSCSTobjFile

                'Load the template.
                TobjFile.LoadFromBytes(MyLibs.SourceFiles.GetResource("TobjFileTemplate"))

                'Clear all files.
                TobjFile.Files.Clear()

                'Add the first paint job.
                TobjFile.Files.Add(TobjRelatedFolder + TempTrailer.Value.NameForMod + ".dds")

                'Set the changes.
                TobjFile.SetFileData()

                'Set the UV Mapping.
                TobjFile.DecodedData.AddrU = ClassSCSTobjFile.EAddrValueFromString(TempTrailer.Value.UVMappingType)
                ' Both axes use the same addressing mode taken from UVMappingType.
                TobjFile.DecodedData.AddrV = ClassSCSTobjFile.EAddrValueFromString(TempTrailer.Value.UVMappingType)

                'Save the file.
                TobjFile.Save(TobjFileFolder + TempTrailer.Value.NameForMod + ".tobj")

                'Generate the paint job images:

                Dim TempImage As Image = TempTrailer.Value.GetFinalImage(New Size(1024 * TempTrailer.Value.ResolutionFactor, 512 * TempTrailer.Value.ResolutionFactor))
                ' The image is 1024 x 512 scaled by ResolutionFactor, so a factor of 2 gives 2048
                ' x 1024. The .dds name must match the one added to the tobj, NameForMod + ".dds".
                MyLibs.Files.SaveImageAsDDSFile(TobjFileFolder + TempTrailer.Value.NameForMod + ".dds", TempImage)

                'Report progress.
                MyLibs.UI.IncreaseWorkProgressValue(1)

            End If
        Next

    End Sub
#End Region
End Class
