''' <summary>
''' Builds and installs a company-logo paint-job mod from the logo settings in
''' MyData.Mods.CompanyLogo. Start shows the editing control with a menu button whose click handler
''' detaches itself and returns to the mods menu. StartPacking calls GenerateBaseContent, which
''' writes several sets of files under one base folder: AI trailer defs and textures, owned-trailer
''' skins, truck accessory defs, truck paint jobs and, optionally, a player logo. StartPacking then
''' generates the mod's base files, sends the pack to the game and deletes the folder. Every section
''' shares the working panel in MyLibs.UI: progress totals are added before the work, and the
''' WorkCanceled flag is checked between sections and items so that a cancel skips the rest.
''' </summary>
Public Class ClassCompanyLogoMainPrg

    'Vars
    Private MenuButton As New MyControlMenuButton("Mods &Menu", Nothing) With {.Dock = DockStyle.Right}


    '1. START PROGRAM
    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        ' The handler removes itself before leaving, so the next Start adds the only subscription
        ' and one click is never handled twice.
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToModsMenu()
    End Sub
    Public Sub Start()
        ' Paired with the RemoveHandler in the click handler. Each Start adds exactly one
        ' subscription, which lasts until the button is clicked.
        AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        ' Each Start shows a new editing control together with the same shared menu button.
        MyLibs.UI.ShowControl(New MyControlCompanyLogo, MenuButton)
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        ' Supplies the tile that represents this mod in the selection menu: title, description,
        ' mod type and icon resource.
        Return New MyControlModOrToolSelector("Company Logo", "Create a truck and trailer paintjob (skin) with your company logo.", ClassDataMods.EModType.MyCompanyLogo, MyLibs.SourceFiles.GetResource("CompanyLogoIcon"))
    End Function

    '2. GENERATE MOD-PACK
    Public Sub StartPacking(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, Optional TempBasePath As String = "")
        ' True only when the caller passes its own base path. In that case packing and folder
        ' deletion are skipped and the generated files stay on disk.
        Dim TempTest As Boolean = False
        ' The initial total of 3 matches the three single-step increments in this method.
        ' GenerateBaseContent adds its own share to the total before it does any work.
        MyLibs.UI.StartWorkingPanel(3, True, Nothing, True)
        ' An empty path means a normal run into the configured base folder.
        If TempBasePath = "" Then
            TempBasePath = MyData.Mods.CompanyLogo.BasePath
        Else
            TempTest = True
        End If
        ' All content files must exist in the base folder before GenerateBaseFiles and
        ' SendModToGame run over that folder.
        GenerateBaseContent(TempModInfo, TempGame, TempBasePath)
        MyLibs.UI.IncreaseWorkProgressValue(1)

        'Generate Icon Back
        TempModInfo.DefaultModImage = MyLibs.SourceFiles.GetResource("CompanyLogoModBack")

        'Generate Base Files 
        TempModInfo.GenerateBaseFiles(TempBasePath)
        MyLibs.UI.IncreaseWorkProgressValue(1)

        ' Deletion also runs after a cancel, so a partly written folder is removed even though
        ' nothing was packed.
        If TempTest = False Then
            If MyLibs.UI.WorkCanceled = False Then
                'Create Mod.Pack file
                TempModInfo.SendModToGame(TempBasePath, TempGame)
                MyLibs.UI.IncreaseWorkProgressValue(1)
            End If
            DeleteBaseFolderContents(TempBasePath)
        End If

        ' The panel is closed in both the test and the normal path.
        MyLibs.UI.EndWorkingPanel()
    End Sub
    Private Sub DeleteBaseFolderContents(ByVal TempBasePath As String)
        Try
            ' The folder is cleared only when it exists, so a missing folder is not an error.
            If IO.Directory.Exists(TempBasePath) Then MyLibs.Files.DeleteDirectoryAndItsContents(TempBasePath, False)
        Catch ex As Exception
            ' After the message, the following End stops the whole application instead of
            ' returning to the caller.
            MyLibs.UI.ShowError("ClassCompanyLogoMainPrg.DeleteBaseFolderContents: Could not erase folder: " & TempBasePath & " please try to manually deleting it or rebooting the computer." & vbNewLine & "Error: " & ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Writes every content file for one game under TempBasePath, which must end with a backslash
    ''' because all subpaths are appended directly to it. The truck paint jobs are collected in one
    ''' ClassSCSDataPaintJob and written together after the loop.
    ''' </summary>
    Public Sub GenerateBaseContent(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, TempBasePath As String)
        Dim TempNamePack As String = TempModInfo.NameForPack
        Dim TempTruckNames As List(Of String) = GetTruckNames(TempGame)

        ' Progress budget: 3 + n + 5n + 7 for n truck names. For example, 10 names gives 3 + 10 +
        ' 50 + 7 = 70. In this method each truck name adds 1 when its variants are done.
        MyLibs.UI.AddToWorkProgressTotal(3 + TempTruckNames.Count + (TempTruckNames.Count * 5) + 7)
        ' Five steps for each owned trailer in the selected location, matching the
        ' IncreaseWorkProgressValue(5) per trailer in GenerateBaseContentOwnedTrailers. Four
        ' matching trailers add 20.
        MyLibs.UI.AddToWorkProgressTotal(GetOwnedTrailerLocations(TempGame).Count * 5)

        'Create base folder
        Try
            ' A failure here is only reported. The method goes on, and the writes that follow will
            ' fail if the folder is really missing.
            If Not IO.Directory.Exists(TempBasePath) Then IO.Directory.CreateDirectory(TempBasePath)
        Catch ex As Exception
            MyLibs.UI.ShowError("ClassCompanyLogoMainPrg.GenerateBaseContent: Error creating folder: " & TempBasePath & vbNewLine & "Error: " & ex.Message)
        End Try

        'AI TRAILER FILES (traffic, dealer, model, aux, pieces)
        If MyData.Mods.CompanyLogo.CreateAITrailers = True And MyLibs.UI.WorkCanceled = False Then
            GenerateBaseContentAITrailers(TempModInfo, TempGame, TempBasePath)
        End If

        'OWNED TRAILER SKINS (trailer.vehicle.canopy)
        If MyData.Mods.CompanyLogo.OwnedTrailerPositionName <> "-" And MyLibs.UI.WorkCanceled = False Then
            ' GetOwnedTrailerLocations keeps only the entries whose LocationName equals
            ' OwnedTrailerPositionName.
            GenerateBaseContentOwnedTrailers(TempModInfo, TempGame, TempBasePath)
        End If

        'TRUCK ACCESSORIES (Truck.vehicle.interior_logo.0) (Truck.vehicle.rim_brand) (Truck.vehicle.exterior_hood) etc...
        GenerateBaseContentTruckAccessories(TempModInfo, TempGame, TempBasePath)


        'TRUCK PAINT JOBS
        Dim TempData As List(Of ClassCompanyLogoTruckInfo) = ClassCompanyLogoTruckInfo.GetData(TempGame)
        ' The display name goes into the def text, while NameForPack is used for file names,
        ' folders and identifiers.
        Dim TempModPackName As String = TempModInfo.Name
        ' Default flake texture name, used when metallic paint is off or no flake image exists.
        Dim TempFlakeName As String = "flake_noise"
        Dim TempUseMetallicPaint As Boolean = False
        ' Both conditions are needed. With them, the flake texture gets a pack-specific name and
        ' the def files are told to use metallic paint.
        If MyData.Mods.CompanyLogo.MetallicData.FlakeImage IsNot Nothing And MyData.Mods.CompanyLogo.MetallicPaint = True Then
            TempFlakeName = "flake_noise_for_bem_" & TempModInfo.NameForPack
            TempUseMetallicPaint = True
        End If

        ' One paint-job object collects an item for every truck variant. Each base folder is given
        ' twice: as a Windows disk path under TempBasePath and as a game path with forward
        ' slashes.
        Dim TempNewPaintJob As New ClassSCSDataPaintJob("") With {.IconImage = CType(MyData.Mods.CompanyLogo.MyImage.Clone, Image), .BaseColor = MyData.Mods.CompanyLogo.BaseColor,
                                                                   .Name = TempNamePack, .IconFileNameNoExt = TempNamePack, .IconBaseFolder = TempBasePath & "material\ui\accessory\", .IconBaseFolderForTobj = "/material/ui/accessory/", .UseMetallicPaint = TempUseMetallicPaint}
        ' Each truck name is expanded into its variants by GetTruckInfo. Progress advances once
        ' per name, not once per variant.
        For Each TempTruckName In TempTruckNames
            If Not MyLibs.UI.WorkCanceled Then
                Dim TempTruckInfos As List(Of ClassCompanyLogoTruckInfo) = ClassCompanyLogoTruckInfo.GetTruckInfo(TempData, TempTruckName)
                For i As Integer = 0 To TempTruckInfos.Count - 1
                    If Not MyLibs.UI.WorkCanceled Then
                        'paint_job.sii file
                        Dim TempBasePathForTruckPaintJobDef As String = TempBasePath & "def\vehicle\truck\" & TempTruckInfos(i).TruckNameDef & "\paint_job\"
                        ' These locals are gathered so the variant-specific changes below can
                        ' adjust them before GetDefFile is called.
                        Dim TempUseAlternateUVMap As Boolean = TempTruckInfos(i).UseAlternateUVMap
                        Dim TempName As String = TempNamePack
                        Dim TempTruckType As String = TempTruckName
                        Dim TempIconName As String = TempNamePack
                        ' Game-relative texture reference. For pack "abc" and vehicle name "v", it
                        ' is "abc/abc_v.tobj".
                        Dim TempPaintjobFileName As String = TempModInfo.NameForPack & "/" & TempNamePack & "_" & TempTruckInfos(i).TruckNameVehicle & ".tobj"
                        Dim TempUseAlternateUVMapLoop As Boolean = TempUseAlternateUVMap
                        Dim TempSuitableFor As List(Of String) = TempTruckInfos(i).SuitableFor

                        'Fix name, can only be 11 characters
                        TempName = TempName.Replace("_", "")
                        ' Underscores are removed first, then the name is cut to 11 characters.
                        ' For example, "my_company_logo" becomes "mycompanylogo" and then
                        ' "mycompanylo".
                        If TempName.Length > 11 Then TempName = TempName.Substring(0, 11)

                        Dim TempDefFilePath As String = ""
                        Dim TempDefFileData As String = ""
                        ' A variant with no SuitableFor list uses the plain pack name for its .sii
                        ' file. Otherwise the loop index is appended to the name, the .tobj and
                        ' the .sii, so several variants of one truck do not overwrite each other
                        ' in the same paint_job folder. For example, "abc" becomes "abc0" and
                        ' "abc1".
                        If TempTruckInfos(i).SuitableFor.Count = 0 Then
                            TempDefFilePath = TempBasePathForTruckPaintJobDef & TempNamePack & ".sii"
                        Else
                            'add the int to the end to make the name short
                            TempName &= i.ToString
                            TempPaintjobFileName = TempModInfo.NameForPack & "/" & TempNamePack & "_" & TempTruckInfos(i).TruckNameVehicle & i.ToString & ".tobj"
                            TempDefFilePath = TempBasePathForTruckPaintJobDef & TempNamePack & i.ToString & ".sii"
                        End If
                        ' All naming choices made above are passed in here, so GetDefFile's text
                        ' matches the file names written later.
                        TempDefFileData = MyData.Mods.CompanyLogo.GetDefFile(TempGame, TempName, TempTruckType, TempModPackName, TempIconName, TempPaintjobFileName, TempUseAlternateUVMapLoop, TempSuitableFor, TempFlakeName)

                        'paint_job.vehicle.name.0 file
                        Dim TempBasePathForTruckPaintJobVehicle As String = "/vehicle/truck/upgrade/paintjob/" & TempModInfo.NameForPack & "/"
                        ' This is the texture's file name without extension, and it matches the
                        ' .tobj reference built above. The unsuffixed case takes the vehicle name
                        ' from the first variant of the list.
                        Dim TempPaintJobFileNoExt As String = ""
                        If TempTruckInfos(i).SuitableFor.Count = 0 Then
                            TempPaintJobFileNoExt = TempNamePack & "_" & TempTruckInfos(0).TruckNameVehicle
                        Else
                            TempPaintJobFileNoExt = TempNamePack & "_" & TempTruckInfos(i).TruckNameVehicle & i.ToString
                        End If
                        ' The item holds the def text, the def path and both forms of the texture
                        ' folder. Nothing is written to disk until
                        ' TempNewPaintJob.GenerateBaseContent runs.
                        Dim TempPaintJobToCopy As New ClassSCSDataPaintJobItem("") With {.PaintJobFilenameNoExt = TempPaintJobFileNoExt, .PaintJobBaseFolder = TempBasePath & "vehicle\truck\upgrade\paintjob\" & TempModInfo.NameForPack & "\",
                                                                                         .PaintJobBaseFolderForTobj = TempBasePathForTruckPaintJobVehicle, .DefFileData = TempDefFileData, .DefFilename = TempDefFilePath}


                        ' Each variant draws from its own clone of the logo plus a copy turned 180
                        ' degrees. Both are disposed once drawing is finished.
                        Dim TempLogo As Image = CType(MyData.Mods.CompanyLogo.MyImage.Clone, Image)
                        Dim TempLogoRotated As Image = New Bitmap(TempLogo)
                        MyLibs.Graphics.RotateImage(TempLogoRotated, 180)

                        'Create paintjob bitmap
                        TempTruckInfos(i).Scale = MyData.Mods.CompanyLogo.TextureScale
                        ' TextureScale is stored on the variant on the line above, before its
                        ' scaled UV size and scaled positions are read here.
                        Dim TempBitmap As New Bitmap(TempTruckInfos(i).UVMapSizeScaled.Width, TempTruckInfos(i).UVMapSizeScaled.Height, Imaging.PixelFormat.Format32bppArgb)
                        Dim TempGraphics As Graphics = System.Drawing.Graphics.FromImage(TempBitmap)
                        MyLibs.Graphics.SetGraphicsQuality(TempGraphics)
                        ' The texture starts fully transparent, so only the logo areas carry
                        ' pixels.
                        TempGraphics.Clear(Color.Transparent)

                        ' The whole logo is stretched into the first scaled target rectangle.
                        TempGraphics.DrawImage(TempLogo, TempTruckInfos(i).ScaledPosition, New Rectangle(0, 0, TempLogo.Width, TempLogo.Height), GraphicsUnit.Pixel)

                        ' The second placement uses either the turned copy or the original. The
                        ' turned copy was created from the logo at the same size, so the logo's
                        ' dimensions serve as the source rectangle for both.
                        If TempTruckInfos(i).UseRotatedImage Then
                            TempGraphics.DrawImage(TempLogoRotated, TempTruckInfos(i).ScaledPositionRotated, New Rectangle(0, 0, TempLogo.Width, TempLogo.Height), GraphicsUnit.Pixel)
                        Else
                            TempGraphics.DrawImage(TempLogo, TempTruckInfos(i).ScaledPositionRotated, New Rectangle(0, 0, TempLogo.Width, TempLogo.Height), GraphicsUnit.Pixel)
                        End If
                        TempPaintJobToCopy.PaintJobImage = TempBitmap
                        ' The Graphics object and the logo copies are freed here. The bitmap stays
                        ' with the item until ClearImages.
                        TempGraphics.Dispose()
                        TempGraphics = Nothing
                        TempLogoRotated.Dispose()
                        TempLogo.Dispose()

                        ' Metallic names and folders are set on every item. The flake image is
                        ' cloned only when one exists, so each item owns its own copy.
                        TempPaintJobToCopy.MetallicData.MetallicName = TempFlakeName
                        TempPaintJobToCopy.MetallicData.MetallicBaseFolder = TempBasePath & "material\custom\"
                        TempPaintJobToCopy.MetallicData.MetallicBaseFolderForTobj = "/material/custom/"
                        If MyData.Mods.CompanyLogo.MetallicData.FlakeImage IsNot Nothing Then
                            TempPaintJobToCopy.MetallicData.FlakeImage = CType(MyData.Mods.CompanyLogo.MetallicData.FlakeImage.Clone, Image)
                        End If

                        ' The item keeps its bitmap until ClearImages releases it after all items
                        ' are written.
                        TempNewPaintJob.Items.Add(TempPaintJobToCopy)
                    End If
                Next
                MyLibs.UI.IncreaseWorkProgressValue(1)
            End If
        Next
        ' Files are written only when the run was not canceled. ClearImages runs either way, so
        ' the collected bitmaps are released in both cases.
        If MyLibs.UI.WorkCanceled = False Then TempNewPaintJob.GenerateBaseContent()
        TempNewPaintJob.ClearImages()
        TempNewPaintJob = Nothing

        'PLAYER LOGOS (playerlogo.vehicle.name)
        If MyData.Mods.CompanyLogo.CreatePlayerLogo = True And MyLibs.UI.WorkCanceled = False Then
            ' The player logo gets its own logo clone, writes its files and then releases the
            ' image.
            Dim TempPlayerLogo As New ClassSCSDataPlayerLogo
            TempPlayerLogo.LogoImage = CType(MyData.Mods.CompanyLogo.MyImage.Clone, Image)

            TempPlayerLogo.GenerateBaseContent(TempBasePath)
            TempPlayerLogo.ClearImages()
        End If

    End Sub
    ''' <summary>
    ''' Each row of the resource table describes one AI trailer. The columns used are: 0 the def
    ''' path, 1 the texture path without extension, 2–3 the original size, 4 the front rectangle,
    ''' 5–6 the texture size, and 7 the rear rectangle. Both paths are relative to TempBasePath and
    ''' may contain the pack-name placeholders.
    ''' </summary>
    Private Sub GenerateBaseContentAITrailers(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, TempBasePath As String)
        Dim TempLocations As List(Of List(Of String)) = MyLibs.SourceFiles.GetLinesData(MyLibs.SourceFiles.GetResource(TempGame.ToString & "_Company_Logo_AI_Trailers_Locations"))
        For Each TempLocation In TempLocations
            If Not MyLibs.UI.WorkCanceled Then
                'create files and folders for .tobj, .dds and .sii files
                Dim TempTrailerTobjPath As String = TempBasePath & TempLocation(1)
                TempTrailerTobjPath = TempTrailerTobjPath.Replace("[ModPackName]", TempModInfo.NameForPack)
                TempTrailerTobjPath = TempTrailerTobjPath.Replace("[ModPackNameCharLimited]", TempModInfo.NameForPackCharLimited)
                ' The text after the last backslash is the texture's base name. The def references
                ' it with ".tobj" added.
                Dim TempTrailerFilename As String = TempTrailerTobjPath.Substring(TempTrailerTobjPath.LastIndexOf("\") + 1)

                Dim TempTrailerDefData As String = MyLibs.SourceFiles.GetResource(TempGame.ToString & "_Company_Logo_AI_Trailers_Def")
                TempTrailerDefData = TempTrailerDefData.Replace("[ModPackName]", TempModInfo.NameForPack)
                TempTrailerDefData = TempTrailerDefData.Replace("[ModPackNameCharLimited]", TempModInfo.NameForPackCharLimited)
                TempTrailerDefData = TempTrailerDefData.Replace("[TobjFileName]", TempTrailerFilename & ".tobj")

                Dim TempTrailerDefPath As String = TempBasePath & TempLocation(0)
                TempTrailerDefPath = TempTrailerDefPath.Replace("[ModPackName]", TempModInfo.NameForPack)
                TempTrailerDefPath = TempTrailerDefPath.Replace("[ModPackNameCharLimited]", TempModInfo.NameForPackCharLimited)
                ' Keeps everything up to and including the last backslash, so the folder ends with
                ' a separator ready for file names.
                Dim TempTrailerFolder As String = TempTrailerDefPath.Substring(0, TempTrailerDefPath.LastIndexOf("\") + 1)

                If IO.Directory.Exists(TempTrailerFolder) = False Then IO.Directory.CreateDirectory(TempTrailerFolder)

                Dim TempMultiplierString As String
                ' With multiplier 1, one def file is written. Otherwise N identical copies are
                ' written, each with its index put in front of the file name: with multiplier 3,
                ' "x.sii" becomes "1x.sii", "2x.sii" and "3x.sii". A multiplier below 1 writes no
                ' def file.
                If MyData.Mods.CompanyLogo.AITrailersMultiplier = 1 Then
                    'Create def file
                    IO.File.WriteAllText(TempTrailerDefPath, TempTrailerDefData)
                Else
                    'Create more than one def file
                    For i As Integer = 1 To MyData.Mods.CompanyLogo.AITrailersMultiplier
                        TempMultiplierString = i.ToString & TempTrailerDefPath.Substring(TempTrailerDefPath.LastIndexOf("\") + 1)
                        IO.File.WriteAllText(TempTrailerFolder & TempMultiplierString, TempTrailerDefData)
                    Next
                End If

                'Create texture file
                Dim TempTextureFolder As String = TempTrailerTobjPath.Substring(0, TempTrailerTobjPath.LastIndexOf("\") + 1)
                If IO.Directory.Exists(TempTextureFolder) = False Then IO.Directory.CreateDirectory(TempTextureFolder)

                ' Rows that share a texture path draw it only once. Later rows find the .dds
                ' already there.
                If IO.File.Exists(TempTrailerTobjPath & ".dds") = False Then
                    'create texture image
                    Dim TempTrailerImageBitmap As Image = CType(MyData.Mods.CompanyLogo.MyImage.Clone, Image)

                    Dim TempTrailerOriginalSize As New Size With {
                             .Width = CInt(TempLocation(2)),
                         .Height = CInt(TempLocation(3))
                     }

                    Dim TempTrailerBitmapSize As Size
                    If MyData.Mods.CompanyLogo.AITrailersHD = True Then
                        ' HD doubles the texture size taken from columns 5 and 6.
                        TempTrailerBitmapSize = New Size With {.Width = CInt(TempLocation(5) * 2), .Height = CInt(TempLocation(6) * 2)}
                    Else
                        TempTrailerBitmapSize = New Size With {.Width = CInt(TempLocation(5)), .Height = CInt(TempLocation(6))}
                    End If

                    Dim TempSplitFront As String() = TempLocation(4).Split(","c)
                    Dim TempSplitBack As String() = TempLocation(7).Split(","c)

                    ' These factors map the coordinates of the original size onto the texture
                    ' size. For an original of 1024×512 and a texture of 512×256, both factors are
                    ' 0.5, so a front rectangle "100,50,200,100" becomes (50,25,100,50).
                    Dim TempMultiplierWidth As Double = TempTrailerBitmapSize.Width / TempTrailerOriginalSize.Width
                    Dim TempMultiplierHeight As Double = TempTrailerBitmapSize.Height / TempTrailerOriginalSize.Height

                    ' Columns 4 and 7 hold comma-separated x, y, width and height. Each value is
                    ' scaled and then converted to an integer by the Rectangle constructor.
                    Dim TempPositionFront As Rectangle = New Rectangle(CDbl(TempSplitFront(0)) * TempMultiplierWidth, CDbl(TempSplitFront(1)) * TempMultiplierHeight, CDbl(TempSplitFront(2)) * TempMultiplierWidth, CDbl(TempSplitFront(3)) * TempMultiplierHeight)
                    Dim TempPositionBack As Rectangle = New Rectangle(CDbl(TempSplitBack(0)) * TempMultiplierWidth, CDbl(TempSplitBack(1)) * TempMultiplierHeight, CDbl(TempSplitBack(2)) * TempMultiplierWidth, CDbl(TempSplitBack(3)) * TempMultiplierHeight)

                    ' Unlike the truck and owned-trailer textures, this one has no alpha channel
                    ' and is filled with the base color. The logo is painted over a solid skin.
                    Dim TempTextureBitmap As New Bitmap(TempTrailerBitmapSize.Width, TempTrailerBitmapSize.Height, Imaging.PixelFormat.Format24bppRgb)
                    Dim TempGraphics As Graphics = System.Drawing.Graphics.FromImage(TempTextureBitmap)
                    MyLibs.Graphics.SetGraphicsQuality(TempGraphics)

                    TempGraphics.Clear(MyData.Mods.CompanyLogo.BaseColor)
                    TempGraphics.DrawImage(TempTrailerImageBitmap, TempPositionFront, New Rectangle(0, 0, TempTrailerImageBitmap.Width, TempTrailerImageBitmap.Height), GraphicsUnit.Pixel)
                    ' The rear logo is drawn only when AITrailersRear is set.
                    If MyData.Mods.CompanyLogo.AITrailersRear Then TempGraphics.DrawImage(TempTrailerImageBitmap, TempPositionBack, New Rectangle(0, 0, TempTrailerImageBitmap.Width, TempTrailerImageBitmap.Height), GraphicsUnit.Pixel)

                    TempGraphics.Dispose()
                    TempGraphics = Nothing

                    MyLibs.Files.SaveImageAsDDSFile(TempTrailerTobjPath & ".dds", TempTextureBitmap)
                    TempTextureBitmap.Dispose()
                    TempTrailerImageBitmap.Dispose()
                End If

                ' The .tobj is written only if it is missing, and it points at the matching .dds
                ' by a game path. That path is built from the raw column 1: a leading slash,
                ' forward slashes, and the placeholders replaced afterwards.
                If IO.File.Exists(TempTrailerTobjPath & ".tobj") = False Then
                    'create .tobj file
                    Dim TempTobjPath As String = "/" & TempLocation(1).Replace("\", "/")
                    TempTobjPath = TempTobjPath.Replace("[ModPackName]", TempModInfo.NameForPack)
                    TempTobjPath = TempTobjPath.Replace("[ModPackNameCharLimited]", TempModInfo.NameForPackCharLimited)
                    Dim TempTobjDataByte() As Byte = MyLibs.SCS.GetTobjFileWithHeader(TempTobjPath & ".dds", CType(MyLibs.SourceFiles.GetResource("TobjHeader_Truck_Skin"), Byte()))
                    Try
                        IO.File.WriteAllBytes(TempTrailerTobjPath & ".tobj", TempTobjDataByte)
                    Catch ex As Exception
                        MyLibs.UI.ShowError("ClassCompanyLogoMainPrg.GenerateBaseContentAITrailers: Error writing file: " & TempTrailerTobjPath & ".tobj" & vbNewLine & "Error: " & ex.Message)
                    End Try
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Works only with the owned trailers of the selected location. For each one it writes a
    ''' paint-job def, and then, for every trailer named in the accessory list resource, an
    ''' accessory def. Finally it writes one logo texture per trailer and a shared transparent
    ''' texture in each vehicle folder.
    ''' </summary>
    Private Sub GenerateBaseContentOwnedTrailers(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, TempBasePath As String)
        Dim TempTrailerInfos As List(Of ClassCompanyLogoOwnedTrailerInfo) = GetOwnedTrailerLocations(TempGame)
        'create def files
        For Each TempTrailerInfo In TempTrailerInfos
            Dim TempDefFolder As String = TempBasePath & "def\vehicle\trailer_owned\" & TempTrailerInfo.TrailerNameDef & "\"
            Dim TempDataFolder As String = TempBasePath & "vehicle\trailer_owned\upgrade\paintjob\" & TempTrailerInfo.TrailerNameVehicle & "\"
            Try
                ' Creating the accessory folder also creates the paint_job folder above it, where
                ' the def file goes. A failure is reported, and the loop continues.
                If IO.Directory.Exists(TempDefFolder & "paint_job\accessory\") = False Then IO.Directory.CreateDirectory(TempDefFolder & "paint_job\accessory\")
            Catch ex As Exception
                MyLibs.UI.ShowError("ClassCompanyLogoMainPrg.GenerateBaseContentOwnedTrailers: Error creating folder: " & TempDefFolder & "paint_job\accessory\" & vbNewLine & "Error: " & ex.Message)
            End Try
            Try
                If IO.Directory.Exists(TempDataFolder & TempModInfo.NameForPack) = False Then IO.Directory.CreateDirectory(TempDataFolder & TempModInfo.NameForPack)
            Catch ex As Exception
                MyLibs.UI.ShowError("ClassCompanyLogoMainPrg.GenerateBaseContentOwnedTrailers: Error creating folder: " & TempDataFolder & TempModInfo.NameForPack & vbNewLine & "Error: " & ex.Message)
            End Try

            Dim TempDefFile As String = TempDefFolder & "paint_job\" & TempModInfo.NameForPack & ".sii"

            Try
                ' An existing def is kept. Only missing files are filled from the resource
                ' template.
                If Not IO.File.Exists(TempDefFile) Then
                    Dim TempTrailerDefData As String = MyLibs.SourceFiles.GetResource(TempGame.ToString & "_Company_Logo_Owned_Trailer_Def_Paintjob")
                    TempTrailerDefData = TempTrailerDefData.Replace("[ModPackName]", TempModInfo.NameForPack)
                    TempTrailerDefData = TempTrailerDefData.Replace("[ModPackNameCharLimited]", TempModInfo.NameForPackCharLimited)
                    TempTrailerDefData = TempTrailerDefData.Replace("[TrailerDefName]", TempTrailerInfo.TrailerNameDef)
                    TempTrailerDefData = TempTrailerDefData.Replace("[ModName]", TempModInfo.Name)
                    TempTrailerDefData = TempTrailerDefData.Replace("[Price]", MyData.Mods.CompanyLogo.Price.ToString)
                    TempTrailerDefData = TempTrailerDefData.Replace("[UnlockLevel]", MyData.Mods.CompanyLogo.UnlockLevel.ToString)
                    TempTrailerDefData = TempTrailerDefData.Replace("[IconName]", TempModInfo.NameForPack)
                    TempTrailerDefData = TempTrailerDefData.Replace("[TrailerVehicleName]", TempTrailerInfo.TrailerNameVehicle)
                    ' Each color channel is written as a 0–1 fraction with invariant culture, so
                    ' the decimal separator is always a dot. For example, R=255, G=128, B=0 gives
                    ' "1,0.50196…,0".
                    TempTrailerDefData = TempTrailerDefData.Replace("[BaseColor]", (MyData.Mods.CompanyLogo.BaseColor.R / 255).ToString(Globalization.CultureInfo.InvariantCulture) & "," & (MyData.Mods.CompanyLogo.BaseColor.G / 255).ToString(Globalization.CultureInfo.InvariantCulture) & "," & (MyData.Mods.CompanyLogo.BaseColor.B / 255).ToString(Globalization.CultureInfo.InvariantCulture))
                    ' Boolean.ToString gives "True" or "False", lowercased here to "true" or
                    ' "false".
                    TempTrailerDefData = TempTrailerDefData.Replace("[Metallic]", MyData.Mods.CompanyLogo.OwnedTrailerMetallic.ToString.ToLower)

                    IO.File.WriteAllText(TempDefFile, TempTrailerDefData)
                End If
            Catch ex As Exception
                MyLibs.UI.ShowError("ClassCompanyLogoMainPrg.GenerateBaseContentOwnedTrailers: Error with file: " & TempDefFile & vbNewLine & "Error: " & ex.Message)
            End Try

        Next
        ' This list is independent of the selected location. If it names a trailer whose accessory
        ' folder was not created above, WriteAllText throws, and the error is reported through
        ' ShowError.
        Dim TempAccLogoDef As List(Of String) = MyLibs.SourceFiles.GetLinesDataSingle(MyLibs.SourceFiles.GetResource(TempGame.ToString & "_Company_Logo_Owned_Trailers_Def_List"))
        For Each TempDefFile In TempAccLogoDef
            ' The resource key is built from the def name with its dots turned into underscores.
            ' For example, "a.b" looks up "…_Def_a_b".
            Dim TempResName As String = MyLibs.SourceFiles.GetResource(TempGame.ToString & "_Company_Logo_Owned_Trailers_Def_" & TempDefFile.Replace(".", "_"))
            TempResName = TempResName.Replace("[ModPackName]", TempModInfo.NameForPack)
            Try
                IO.File.WriteAllText(TempBasePath & "def\vehicle\trailer_owned\" & TempDefFile & "\paint_job\accessory\" & TempModInfo.NameForPackCharLimited & ".sii", TempResName)
            Catch ex As Exception
                MyLibs.UI.ShowError("ClassCompanyLogoMainPrg.GenerateBaseContentOwnedTrailers: Error with file: " & TempBasePath & "def\vehicle\trailer_owned\" & TempDefFile & "\paint_job\accessory\" & TempModInfo.NameForPackCharLimited & ".sii" & vbNewLine & "Error: " & ex.Message)
            End Try
        Next

        'create paint job texture file
        Dim TempMituOrigRegular As Image = CType(MyData.Mods.CompanyLogo.MyImage.Clone, Image)
        ' The turned copy is made once and shared by all trailers. It is disposed after the loop.
        Dim TempMituOrigFlipped As Image = New Bitmap(TempMituOrigRegular)
        MyLibs.Graphics.RotateImage(TempMituOrigFlipped, 180)

        For Each TempTrailerInfo In TempTrailerInfos
            If Not MyLibs.UI.WorkCanceled Then
                ' Owned trailers use half the truck texture scale. For example, a TextureScale of
                ' 2 becomes 1.
                TempTrailerInfo.Scale = (MyData.Mods.CompanyLogo.TextureScale / 2)

                'create bitmap image
                Dim TempBitmap As New Bitmap(TempTrailerInfo.UVMapSizeScaled.Width, TempTrailerInfo.UVMapSizeScaled.Height, Imaging.PixelFormat.Format32bppArgb)
                Dim TempGraphics As Graphics = System.Drawing.Graphics.FromImage(TempBitmap)
                MyLibs.Graphics.SetGraphicsQuality(TempGraphics)
                TempGraphics.Clear(Color.Transparent)

                'add first logo
                TempGraphics.DrawImage(TempMituOrigRegular, TempTrailerInfo.ScaledPositionA, New Rectangle(0, 0, TempMituOrigRegular.Width, TempMituOrigRegular.Height), GraphicsUnit.Pixel)
                ' Placement A always uses the upright logo. Placement B uses the turned copy only
                ' when UseRotatedImageForB is set.
                If TempTrailerInfo.UseRotatedImageForB Then
                    TempGraphics.DrawImage(TempMituOrigFlipped, TempTrailerInfo.ScaledPositionB, New Rectangle(0, 0, TempMituOrigRegular.Width, TempMituOrigRegular.Height), GraphicsUnit.Pixel)
                Else
                    TempGraphics.DrawImage(TempMituOrigRegular, TempTrailerInfo.ScaledPositionB, New Rectangle(0, 0, TempMituOrigRegular.Width, TempMituOrigRegular.Height), GraphicsUnit.Pixel)
                End If
                TempGraphics.Dispose()
                TempGraphics = Nothing

                ' TrailerLength is appended to the file name, so trailers of different lengths
                ' that share one vehicle folder get separate textures.
                Dim TempTextureFile As String = TempBasePath & "vehicle\trailer_owned\upgrade\paintjob\" & TempTrailerInfo.TrailerNameVehicle & "\" & TempModInfo.NameForPack & "\" & TempModInfo.NameForPack & TempTrailerInfo.TrailerLength
                MyLibs.Files.SaveImageAsDDSFile(TempTextureFile & ".dds", TempBitmap)
                TempBitmap.Dispose()

                Dim TempTobjDataByte() As Byte = MyLibs.SCS.GetTobjFileWithHeader("/vehicle/trailer_owned/upgrade/paintjob/" & TempTrailerInfo.TrailerNameVehicle & "/" & TempModInfo.NameForPack & "/" & TempModInfo.NameForPack & TempTrailerInfo.TrailerLength & ".dds", CType(MyLibs.SourceFiles.GetResource("TobjHeader_Truck_Skin"), Byte()))
                Try
                    IO.File.WriteAllBytes(TempTextureFile & ".tobj", TempTobjDataByte)
                Catch ex As Exception
                    MyLibs.UI.ShowError("ClassCompanyLogoMainPrg.GenerateBaseContentOwnedTrailers: Error writing file: " & TempTextureFile & ".tobj" & vbNewLine & "Error: " & ex.Message)
                End Try
                ' Five steps per trailer, as counted in GenerateBaseContent's progress total.
                MyLibs.UI.IncreaseWorkProgressValue(5)

                'create transparent texture
                Dim TempTransFile As String = TempBasePath & "vehicle\trailer_owned\upgrade\paintjob\" & TempTrailerInfo.TrailerNameVehicle & "\" & TempModInfo.NameForPack & "\Transparent"
                ' One 16×16 transparent texture is shared by all entries in the same vehicle
                ' folder. The check is made on the .dds, and the .tobj is written before it.
                If IO.File.Exists(TempTransFile & ".dds") = False Then
                    TempTobjDataByte = MyLibs.SCS.GetTobjFileWithHeader("/vehicle/trailer_owned/upgrade/paintjob/" & TempTrailerInfo.TrailerNameVehicle & "/" & TempModInfo.NameForPack & "/Transparent.dds", CType(MyLibs.SourceFiles.GetResource("TobjHeader_Truck_Skin"), Byte()))
                    IO.File.WriteAllBytes(TempTransFile & ".tobj", TempTobjDataByte)
                    Dim TempTransparent As New Bitmap(16, 16, Imaging.PixelFormat.Format32bppArgb)
                    Dim TempTransGraphs As Graphics = System.Drawing.Graphics.FromImage(TempTransparent)
                    TempTransGraphs.Clear(Color.Transparent)
                    TempTransGraphs.Dispose()

                    MyLibs.Files.SaveImageAsDDSFile(TempTransFile & ".dds", TempTransparent)
                    TempTransparent.Dispose()
                    TempTransparent = Nothing
                End If
            End If
        Next
        TempMituOrigFlipped.Dispose()
        TempMituOrigRegular.Dispose()
    End Sub
    ''' <summary>
    ''' Reads the accessory list for the game. If the list is empty, nothing is written, not even
    ''' the transparent texture. Otherwise a single 128×128 transparent texture is created once
    ''' under the truck paint-job folder, and every accessory def points at it through the
    ''' [TransparentTobjFilename] placeholder.
    ''' </summary>
    Private Sub GenerateBaseContentTruckAccessories(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, TempBasePath As String)
        Dim TempTruckAccessories As List(Of String) = MyLibs.SourceFiles.GetLinesDataSingle(MyLibs.SourceFiles.GetResource(TempGame.ToString & "_Company_Logo_Truck_Accessories_List"))
        If TempTruckAccessories.Count > 0 Then
            If IO.File.Exists(TempBasePath & "vehicle\truck\upgrade\paintjob\" & TempModInfo.NameForPack & "\AccTransparent.dds") = False Then
                MyLibs.Graphics.CreateTransparentTextureFile(New Size(128, 128), TempBasePath, "vehicle\truck\upgrade\paintjob\" & TempModInfo.NameForPack & "\", "AccTransparent")
            End If
            For Each TempTruckAccessory In TempTruckAccessories
                ' The template key uses the accessory name with its dots turned into underscores.
                Dim TempData As String = MyLibs.SourceFiles.GetResource(TempGame.ToString & "_Company_Logo_Truck_Accessories_" & TempTruckAccessory.Replace(".", "_"))
                TempData = TempData.Replace("[TransparentTobjFilename]", TempModInfo.NameForPack & "/AccTransparent.tobj")
                Dim TempDefFolder As String = TempBasePath & "def\vehicle\truck\" & TempTruckAccessory & "\paint_job\accessory\"
                If IO.Directory.Exists(TempDefFolder) = False Then IO.Directory.CreateDirectory(TempDefFolder)
                ' Existing defs with the same name are overwritten.
                IO.File.WriteAllText(TempDefFolder & TempModInfo.NameForPack & ".sii", TempData)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds TruckNameDef for every data entry. A name shared by several entries therefore appears
    ''' once per entry, and GenerateBaseContent's loop and progress total both count each
    ''' occurrence.
    ''' </summary>
    Private Function GetTruckNames(TempGame As ClassSCS.EGame) As List(Of String)
        Dim TempReturn As New List(Of String)
        Dim TempData As List(Of ClassCompanyLogoTruckInfo) = ClassCompanyLogoTruckInfo.GetData(TempGame)
        For Each TempItem In TempData
            TempReturn.Add(TempItem.TruckNameDef)
        Next
        Return TempReturn
    End Function
    ''' <summary>
    ''' Reloads the trailer data on every call. It is called both for the progress total and for
    ''' generation, so both see the same filter on OwnedTrailerPositionName.
    ''' </summary>
    Private Function GetOwnedTrailerLocations(TempGame As ClassSCS.EGame) As List(Of ClassCompanyLogoOwnedTrailerInfo)
        Dim TempReturn As New List(Of ClassCompanyLogoOwnedTrailerInfo)
        Dim TempAllLocations As List(Of ClassCompanyLogoOwnedTrailerInfo) = ClassCompanyLogoOwnedTrailerInfo.GetData(TempGame)
        For Each TempItem In TempAllLocations
            If TempItem.LocationName = MyData.Mods.CompanyLogo.OwnedTrailerPositionName Then
                TempReturn.Add(TempItem)
            End If
        Next
        Return TempReturn
    End Function

End Class
