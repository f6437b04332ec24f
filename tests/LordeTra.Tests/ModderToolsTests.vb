Imports System.Reflection
Imports System.Threading

''' <summary>
''' Tools for Modders (SCS Files Manager, Texture Manager, Map Editor Helper) and the Developer's Get Known Items, run
''' from the main menu on the stand-in game and tools, and the archive rules they rest on.
''' </summary>
Public Class ModderToolsTests

    ''' <summary>
    ''' The relative paths of every file under a folder, with "/", sorted.
    ''' </summary>
    Private Shared Function FilesUnder(TempFolder As String) As List(Of String)
        ' Cutting TempFolder.Length + 1 characters removes the folder and the one separator after
        ' it, so the folder is passed without a trailing separator. For example, a 10-character
        ' folder leaves each path from its 12th character on. The ordinal sort gives the same
        ' order under any culture, matching the sorted lists these results are compared with.
        Return Directory.GetFiles(TempFolder, "*", SearchOption.AllDirectories).Select(Function(F) F.Substring(TempFolder.Length + 1)).OrderBy(Function(F) F, StringComparer.Ordinal).ToList
    End Function

    ''' <summary>
    ''' The stand-in game's plain files, which GameStandIn packs.
    ''' </summary>
    Private Shared ReadOnly Property StandIn As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Game")

    ''' <summary>
    ''' The paths of the files ETS2's archives hold (Common\&lt;archive&gt;\ and ETS2\&lt;archive&gt;\), sorted.
    ''' </summary>
    Private Shared Function ArchiveItems(ParamArray TempArchives As String()) As List(Of String)
        ' Each archive name is reduced to its file name without extension, so a full path to
        ' base.scs and plain "base" both give "base". Both StandIn\Common\base and
        ' StandIn\ETS2\base are looked in, and folders that don't exist are skipped. Distinct
        ' merges a path present in both folders into one item, and the result is sorted ordinally.
        Return TempArchives.SelectMany(Function(A) {"Common", "ETS2"}.Select(Function(G) Path.Combine(StandIn, G, Path.GetFileNameWithoutExtension(A)))).Where(Function(F) Directory.Exists(F)).SelectMany(Function(F) FilesUnder(F)).Distinct.OrderBy(Function(F) F, StringComparer.Ordinal).ToList
    End Function

    ''' <summary>
    ''' The ETS2 install these tests read archives from and write map files into. It sits under Home
    ''' in a Steam-style library layout.
    ''' </summary>
    Private Shared ReadOnly Property GameFolder As String
        Get
            Return Path.Combine(Home, "steamapps", "common", "Euro Truck Simulator 2")
        End Get
    End Property

    ''' <summary>
    ''' Extract All runs first, because both conversions below read the models it writes into the
    ''' base folder.
    ''' </summary>
    <Fact>
    Public Sub SCSFilesManagerExtractsAllArchivesThenConvertsAllModelsAndOne()
        OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.SCSFileManager)
        OnUI(Sub() CType(Screen(), MyControlToolSCSFilesManagerMenu).BExtractSCSFiles.PerformClick())
        ' Extracting every archive must show no message box at all. The base folder must then hold
        ' exactly the union of all archives' items.
        Assert.Empty(Answer(Sub() CType(Screen(), MyControlToolSCSFilesManagerExtractSCSFiles).BExtract.PerformClick()))
        Dim TempBase As String = Path.Combine(Home, "Base", "Euro Truck Simulator 2")
        ' The archives are passed as full .scs paths, and ArchiveItems reduces each one to the
        ' folder names under StandIn.
        Assert.Equal(ArchiveItems(Directory.GetFiles(GameFolder, "*.scs")), FilesUnder(TempBase))
        ' Convert All writes the base folder's models into "<base folder>_exp", Convert One into the chosen folder.
        OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.SCSFileManager)
        ' The menu is kept in a variable because both conversion buttons below are clicked on this
        ' same screen.
        Dim TempMenu As MyControlToolSCSFilesManagerMenu = Screen()
        ' "Yes" answers the confirmation box. Only the last message is checked, so any boxes
        ' before "Done." don't matter.
        Assert.Equal("Done.", Answer(Sub() TempMenu.BConvertAllBaseFiles.PerformClick(), "Yes").Last)
        Dim TempModel As String = Path.Combine(TempBase, "model", "standin", "box")
        ' These are byte comparisons, so with these files each converted .pim and .pit must equal
        ' the extracted .pmg and .pmd exactly.
        Assert.Equal(File.ReadAllBytes(TempModel & ".pmg"), File.ReadAllBytes(Path.Combine(TempBase & "_exp", "model", "standin", "box.pim")))
        Assert.Equal(File.ReadAllBytes(TempModel & ".pmd"), File.ReadAllBytes(Path.Combine(TempBase & "_exp", "model", "standin", "box.pit")))
        ' FullName gives the absolute path that is given to the folder choice.
        Dim TempOutput As String = Directory.CreateDirectory(Path.Combine(Home, "Converted")).FullName
        ' The answers go in the order the dialogs open: first the model file, then the output
        ' folder.
        Assert.Equal("Done.", Answer(Sub() TempMenu.BConvert3DModelFile.PerformClick(), TempModel & ".pmg", TempOutput).Last)
        ' Convert One writes only the two files into the chosen folder, with no model/standin
        ' subfolders.
        Assert.Equal({"box.pim", "box.pit"}, FilesUnder(TempOutput))
        ' Any error collected during the whole run fails the test here.
        Assert.Empty(TakeErrors())
    End Sub

    ''' <summary>
    ''' Opens Extract Specific on ETS2's base.scs, with the extract folder chosen through the folder browser.
    ''' </summary>
    Private Shared Function OpenExtractSpecific(TempExtractFolder As String) As MyControlToolSCSFilesManagerExtractSingleSCSFile
        ' The Files Manager menu is opened again on each call, so every caller starts from a new
        ' Extract Specific screen.
        OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.SCSFileManager)
        OnUI(Sub() CType(Screen(), MyControlToolSCSFilesManagerMenu).BExtractOneSCSFile.PerformClick())
        Dim TempScreen As MyControlToolSCSFilesManagerExtractSingleSCSFile = Screen()
        ' The folder is created first, so the path answered to the folder browser names an
        ' existing folder.
        Directory.CreateDirectory(TempExtractFolder)
        Answer(Sub() TempScreen.BBrowseForBaseFolder.PerformClick(), TempExtractFolder)
        ' First throws if no listed archive ends with base.scs. If several do, the first in list
        ' order is the one chosen.
        OnUI(Sub() TempScreen.ListSCSFiles.SelectedItem = TempScreen.ListSCSFiles.Items.Cast(Of String).First(Function(I) I.EndsWith("base.scs")))
        Return TempScreen
    End Function

    <Fact>
    Public Sub ExtractSpecificListsFiltersAndExtractsEntriesWithAndWithoutSubfolders()
        Dim TempFolder As String = Path.Combine(Home, "Extract Specific")
        Dim TempScreen = OpenExtractSpecific(TempFolder)
        ' With "All" as the starting filter, the item list must equal base.scs's files from Common
        ' and ETS2 together.
        Assert.Equal(ArchiveItems("base"), OnUI(Function() TempScreen.ListSCSItems.Items.Cast(Of String).ToList))
        ' The filter combo lists "All", then each extension found in the archive, sorted.
        Assert.Equal({"All", ".aux", ".base", ".dds", ".mbd", ".pmd", ".pmg", ".sii", ".tobj"}, OnUI(Function() TempScreen.ComboFileExtensions.Items.Cast(Of String).ToArray))
        OnUI(Sub() TempScreen.ComboFileExtensions.SelectedItem = ".sii")
        ' Filtering by .sii leaves a single item, which is why index 0 below selects
        ' ui/adviser.sii.
        Assert.Equal({"ui/adviser.sii"}, OnUI(Function() TempScreen.ListSCSItems.Items.Cast(Of String).ToArray))
        ' One entry, into the folder itself, then into its subfolders.
        OnUI(Sub()
                 ' With subfolders off, the entry is written straight into the folder as
                 ' adviser.sii. The second click, with subfolders on, writes ui/adviser.sii.
                 TempScreen.ListSCSItems.SelectedIndex = 0
                 TempScreen.ChCreateSubFolders.Checked = False
             End Sub)
        Assert.Equal({"Done."}, Answer(Sub() TempScreen.BExtract.PerformClick()))
        OnUI(Sub() TempScreen.ChCreateSubFolders.Checked = True)
        Assert.Equal({"Done."}, Answer(Sub() TempScreen.BExtract.PerformClick()))
        ' Several entries need the subfolders.
        OnUI(Sub()
                 TempScreen.ComboFileExtensions.SelectedItem = "All"
                 ' IndexOf runs after the filter goes back to "All", so both paths are found in
                 ' the full list. SetSelected adds each one to the selection.
                 TempScreen.ListSCSItems.SetSelected(TempScreen.ListSCSItems.Items.IndexOf("map/europe/sec+0000+0000.base"), True)
                 TempScreen.ListSCSItems.SetSelected(TempScreen.ListSCSItems.Items.IndexOf("vehicle/trailer/company/standin_logistics.dds"), True)
                 TempScreen.ChCreateSubFolders.Checked = False
             End Sub)
        ' Without subfolders, Extract Selected only shows this message. The final file list shows
        ' it writes nothing.
        Assert.Equal({"Extracting selected files requires 'Create Sub-Folders' to be checked."}, Answer(Sub() TempScreen.BExtractSelectedItems.PerformClick()))
        OnUI(Sub() TempScreen.ChCreateSubFolders.Checked = True)
        Assert.Equal({"Done."}, Answer(Sub() TempScreen.BExtractSelectedItems.PerformClick()))
        ' The root adviser.sii comes from the first single extract and ui/adviser.sii from the
        ' second. The other two come from Extract Selected.
        Assert.Equal({"adviser.sii", "map/europe/sec+0000+0000.base", "ui/adviser.sii", "vehicle/trailer/company/standin_logistics.dds"}, FilesUnder(TempFolder))
        For Each TempFile In {"ui/adviser.sii", "vehicle/trailer/company/standin_logistics.dds"}
            ' These two files are compared against their Common\base sources.
            Assert.Equal(File.ReadAllBytes(Path.Combine(StandIn, "Common", "base", TempFile)), File.ReadAllBytes(Path.Combine(TempFolder, TempFile)))
        Next
        Assert.Empty(TakeErrors())
    End Sub

    <Fact>
    Public Sub ExtractSpecificSearchesAllArchivesViewsExploresAndHashes()
        Dim TempScreen = OpenExtractSpecific(Path.Combine(Home, "Extract Specific"))
        ' An empty search text searches nothing.
        Assert.Empty(Answer(Sub() TempScreen.BSearchAll.PerformClick(), ""))
        ' The search text is in upper case yet finds def/economy_data.sii, so the search must
        ' ignore case. The result comes back as one message box.
        Dim TempFound = Answer(Sub() TempScreen.BSearchAll.PerformClick(), "ECONOMY").Single
        Assert.Contains("def.scs: def/economy_data.sii", TempFound)
        ' The message must hold exactly one non-empty line, so no other archive or entry matched.
        Assert.Equal(1, TempFound.Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries).Length)
        Assert.Equal({"nothing_like_this was not found in any of the SCS base files."}, Answer(Sub() TempScreen.BSearchAll.PerformClick(), "nothing_like_this"))
        ' The hash of a typed path is the one the archive keys its entry by.
        Dim TempHash As String = Answer(Sub() TempScreen.BGetHash.PerformClick(), "ui/adviser.sii").Single
        ' The hash box's text must end with the hash that ClassSCSBaseFiles stores for the same
        ' path.
        Assert.EndsWith("CityHash: " & OnUI(Function() MyData.SCS.BaseFiles.GetEntry("ui/adviser.sii").Data.Hash), TempHash)
        ' View: the text viewer, and the DDS viewer.
        For Each TempItem In {"ui/adviser.sii", "vehicle/trailer/company/standin_logistics.dds"}
            ' Each path is typed into TExtractItem before View is clicked. A .sii opens in the
            ' text viewer and the .dds in the DDS viewer.
            Answer(Sub()
                       TempScreen.TExtractItem.Text = TempItem
                       TempScreen.BViewItem.PerformClick()
                   End Sub)
        Next
        Dim TempViewers = OnUI(Function() Application.OpenForms.OfType(Of FSCSBaseItemViewer).ToList)
        ' The check relies on OpenForms listing the viewers in the order they were opened, each
        ' titled with its entry path.
        Assert.Equal({"ui/adviser.sii", "vehicle/trailer/company/standin_logistics.dds"}, OnUI(Function() TempViewers.Select(Function(F) F.Text).ToArray))
        Assert.Contains("adviser", OnUI(Function() TempViewers(0).Controls.OfType(Of MyControlItemViewerText).Single.TTextData.Text))
        ' The DDS entry must decode to an 8 x 8 image.
        Assert.Equal(New Size(8, 8), OnUI(Function() TempViewers(1).Controls.OfType(Of MyControlItemViewerDDS).Single.PicImage.Image.Size))
        ' The viewers are closed so they don't stay among the open forms for the checks that
        ' follow.
        OnUI(Sub() TempViewers.ForEach(Sub(F) F.Close()))
        ' Explore: an entry type per list, each shown in its viewer.
        Answer(Sub() TempScreen.BExplore.PerformClick())
        ' Single requires that Explore opened exactly one explorer window.
        Dim TempExplorer = OnUI(Function() Application.OpenForms.OfType(Of FExploreSCSBaseFile).Single)
        Dim TempTypes = OnUI(Function() TempExplorer.ComboEntryType.Items.Cast(Of Object).Select(Function(T) T.ToString).ToArray)
        Assert.Equal({"DDS", "Folders_Files", "Other", "Sii"}, TempTypes)
        For Each TempType In TempTypes
            ' The combo holds objects, so each item is found by its ToString text rather than by
            ' the string itself.
            OnUI(Sub() TempExplorer.ComboEntryType.SelectedItem = TempExplorer.ComboEntryType.Items.Cast(Of Object).First(Function(T) T.ToString = TempType))
            ' Only the DDS type is shown in the DDS viewer; the other three types use the text
            ' viewer.
            Assert.IsType(If(TempType = "DDS", GetType(MyControlItemViewerDDS), GetType(MyControlItemViewerText)), OnUI(Function() TempExplorer.PanelViewer.Controls(0)))
        Next
        OnUI(Sub() TempExplorer.Close())
        Assert.Empty(TakeErrors())
    End Sub

    <Fact>
    Public Sub ArchivesListFoldersAndReadStoredAndCompressedEntriesByPath()
        ChooseGame(ClassSCS.EGame.ETS2)
        Dim TempArchive As String = Path.Combine(GameFolder, "base.scs")
        Dim TempSource As String = Path.Combine(StandIn, "Common", "base")
        OnUI(Sub()
                 ' All the archive calls below run inside one UI-thread action.
                 Dim TempBase As ClassSCSBaseFile = MyData.SCS.BaseFiles.GetSCSBaseFile(TempArchive)
                 ' The root listing (the hash of "") names the folders with "*"; a folder's listing its subfolders and files.
                 Dim TempRoot = TempBase.GetEntry(CityHash.CityHash.CityHash64(""))
                 Assert.True(TempRoot.IsFolderNameOrFileName)
                 ' Listing lines are split on line feeds and sorted before comparing, so the
                 ' stored order doesn't matter.
                 Assert.Equal({"*map", "*model", "*ui", "*vehicle"}, TempRoot.GetExtractedDataAsString.Split(Chr(10)).OrderBy(Function(L) L))
                 Assert.Equal({"*europe", "europe.mbd"}, TempBase.GetEntry("map").GetExtractedDataAsString.Split(Chr(10)).OrderBy(Function(L) L))
                 ' GetFileNamesInFolder lists files in nested folders too, as paths relative to
                 ' "map/", such as europe/sec+0000+0000.aux.
                 Assert.Equal({"europe.mbd", "europe/sec+0000+0000.aux", "europe/sec+0000+0000.base"}, TempBase.GetFileNamesInFolder("map/"))
                 ' Entries are keyed by the CityHash64 of their path; a small one is stored as it is, a larger one gzipped.
                 Assert.Equal(CityHash.CityHash.CityHash64("model/standin/box.pmg"), TempBase.GetEntry("model/standin/box.pmg").Data.Hash)
                 ' The "model" folder listing is stored uncompressed, while box.pmg is compressed.
                 ' Both must read back as their original content.
                 Assert.False(TempBase.GetEntry("model").IsCompressed)
                 Assert.Equal("*standin", TempBase.GetEntry("model").GetExtractedDataAsString)
                 Assert.True(TempBase.GetEntry("model/standin/box.pmg").IsCompressed)
                 Assert.Equal(File.ReadAllBytes(Path.Combine(TempSource, "model", "standin", "box.pmg")), TempBase.GetEntry("model/standin/box.pmg").GetExtractedData)
                 ' An entry read through ClassSCSBaseFiles by its archive and path.
                 Assert.Equal(File.ReadAllBytes(Path.Combine(TempSource, "ui", "adviser.sii")), MyData.SCS.BaseFiles.GetEntry(TempArchive, "ui/adviser.sii").GetExtractedData)
                 ' A path the archive lacks has no entry, and extracting it shows an error and gives nothing.
                 Assert.Null(TempBase.GetEntry("ui/missing.sii"))
                 ' A missing path yields an empty result rather than Nothing, and it records the
                 ' one error checked after this block.
                 Assert.Empty(TempBase.GetExtractedItem("ui/missing.sii"))
                 ' Only the archives whose manifest holds "features[]: map" are map DLCs.
                 Assert.Equal({"dlc_north.scs"}, MyData.SCS.BaseFiles.GetMapDLCs(True).Select(Function(B) Path.GetFileName(B.FileName)))
             End Sub)
        ' The first 10 characters of the collected error are skipped. The rest must start with
        ' GetExtractedItem's error text from the missing-path extraction above.
        Assert.StartsWith("ClassSCSBaseFile.GetExtractedItem: Error:", TakeErrors().Single.Substring(10))
    End Sub

    ''' <summary>
    ''' Opens the Texture Manager, then the screen of one of its menu buttons.
    ''' </summary>
    Private Shared Function OpenTextureTool(Of T As Control)(TempButton As Func(Of MyControlToolTextureManagerMenu, Button)) As T
        ' The caller's selector picks which Texture Manager menu button is clicked. The screen it
        ' opens is returned as T.
        OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.TextureManager)
        OnUI(Sub() TempButton(Screen()).PerformClick())
        Return Screen()
    End Function

    <Fact>
    Public Sub TextureManagerConvertsImagesToDDSAndBackAndCreatesAndEditsTobjFiles()
        Dim TempImages As String = Directory.CreateDirectory(Path.Combine(Home, "Textures")).FullName
        Dim TempDDS As String = Directory.CreateDirectory(Path.Combine(Home, "Textures DDS")).FullName
        ' The bitmap is 16 x 8, so a result with width and height swapped would read 8 x 16 and
        ' fail the size checks.
        Using TempBitmap As New Bitmap(16, 8)
            TempBitmap.SetPixel(1, 1, Color.Red)
            TempBitmap.Save(Path.Combine(TempImages, "logo.png"), Imaging.ImageFormat.Png)
            TempBitmap.Save(Path.Combine(TempImages, "photo.jpg"), Imaging.ImageFormat.Jpeg)
        End Using
        ' A png and a jpg to DDS, into the chosen folder.
        Dim TempToDDS = OpenTextureTool(Of MyControlToolTextureManagerConvertImageToDDS)(Function(M) M.BConvertImagesToDDS)
        ' Both files go in one answer, joined by "|".
        Answer(Sub() TempToDDS.BAddFiles.PerformClick(), Path.Combine(TempImages, "logo.png") & "|" & Path.Combine(TempImages, "photo.jpg"))
        ' Checking the output-path radio opens a folder choice, which is answered with TempDDS.
        Answer(Sub() TempToDDS.RadioOutputPath.Checked = True, TempDDS)
        Assert.Equal({"Done."}, Answer(Sub() TempToDDS.BConvert.PerformClick()))
        Assert.Equal({"logo.dds", "photo.dds"}, FilesUnder(TempDDS))
        ' The DDS must load back at the source size of 16 x 8.
        Assert.Equal(New Size(16, 8), OnUI(Function() MyLibs.Files.LoadImage(Path.Combine(TempDDS, "logo.dds")).Size))
        ' A DDS to png, tga and jpg, beside it.
        Dim TempFromDDS = OpenTextureTool(Of MyControlToolTextureManagerConvertDDSToImageFile)(Function(M) M.BConvertFromDDS)
        Answer(Sub() TempFromDDS.BAddFiles.PerformClick(), Path.Combine(TempDDS, "logo.dds"))
        ' No output folder is chosen on this screen yet, so logo.png, logo.tga and logo.jpg are
        ' all written into TempDDS next to logo.dds.
        For Each TempFormat In {"png", "tga", "jpg"}
            OnUI(Sub() TempFromDDS.ComboFormats.SelectedItem = TempFormat)
            Assert.Equal({"Done."}, Answer(Sub() TempFromDDS.BConvert.PerformClick()))
            Assert.Equal(New Size(16, 8), OnUI(Function() MyLibs.Files.LoadImage(Path.Combine(TempDDS, "logo." & TempFormat)).Size))
        Next
        ' And to png into a chosen folder, where the tobj files go too.
        Dim TempOutput As String = Directory.CreateDirectory(Path.Combine(Home, "Textures Out")).FullName
        Answer(Sub() TempFromDDS.RadioOutputPath.Checked = True, TempOutput)
        OnUI(Sub() TempFromDDS.ComboFormats.SelectedItem = "png")
        Assert.Equal({"Done."}, Answer(Sub() TempFromDDS.BConvert.PerformClick()))
        ' Once the output path is chosen, the PNG goes only to TempOutput, which holds nothing
        ' else yet.
        Assert.Equal({"logo.png"}, FilesUnder(TempOutput))
        ' A tobj per DDS: the chosen header, then the texture's path in the game.
        Dim TempTobj = OpenTextureTool(Of MyControlToolTextureManagerTobjCreator)(Function(M) M.BCreateTobjFiles)
        Answer(Sub() TempTobj.BAddFiles.PerformClick(), Path.Combine(TempDDS, "logo.dds") & "|" & Path.Combine(TempDDS, "photo.dds"))
        OnUI(Sub()
                 TempTobj.ComboHeaders.SelectedItem = "Truck Skin"
                 TempTobj.TTobjBasePath.Text = "/vehicle/truck/upgrade/"
             End Sub)
        Answer(Sub() TempTobj.RadioOutputPath.Checked = True, TempOutput)
        Assert.Equal({"Done."}, Answer(Sub() TempTobj.BCreate.PerformClick()))
        ' The header is the resource matching the "Truck Skin" choice in the combo.
        Dim TempHeader As Byte() = OnUI(Function() MyLibs.SourceFiles.GetResource("TobjHeader_Truck_Skin"))
        For Each TempName In {"logo", "photo"}
            Dim TempBytes As Byte() = File.ReadAllBytes(Path.Combine(TempOutput, TempName & ".tobj"))
            Dim TempPath As String = "/vehicle/truck/upgrade/" & TempName & ".dds"
            ' A tobj here is laid out as the header's first 40 bytes, an Int32 path length at
            ' offset 40, and the ASCII path from byte 48 to the end. For example,
            ' "/vehicle/truck/upgrade/logo.dds" is 31 characters, so the file is 79 bytes. Bytes
            ' 44 to 47 are not checked.
            Assert.Equal(TempHeader.Take(40), TempBytes.Take(40))
            Assert.Equal(TempPath.Length, BitConverter.ToInt32(TempBytes, 40))
            Assert.Equal(TempPath, Text.Encoding.ASCII.GetString(TempBytes, 48, TempBytes.Length - 48))
        Next
        ' The tobj editor opens one, and saves its edited address mode and texture path.
        Dim TempTobjFile As String = Path.Combine(TempOutput, "logo.tobj")
        ' OpenJob's result is the Texture Manager menu here, which is kept for the edit and the
        ' cancel cases.
        Dim TempMenu As MyControlToolTextureManagerMenu = OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.TextureManager)
        Answer(Sub() TempMenu.BEditTobjFile.PerformClick(), TempTobjFile)
        Dim TempEditor = OnUI(Function() Application.OpenForms.OfType(Of FTobjFileEditor).Single)
        Assert.Equal({"Saved."}, Answer(Sub()
                                            ' Both edits and the save happen in one action, so the
                                            ' "Saved." box is answered by this same call.
                                            CType(TempEditor.FlowTobjEditor.Controls(0), MyControlTobjDataEditor).ComboAddrU.SelectedItem = "Mirror"
                                            CType(TempEditor.FlowFiles.Controls(0), MyControlFileToRename).TNewName.Text = "/vehicle/truck/upgrade/logo_2.dds"
                                            TempEditor.MenuFileSave.PerformClick()
                                        End Sub))
        OnUI(Sub() TempEditor.Close())
        Dim TempSaved As New ClassSCSTobjFile
        OnUI(Sub() TempSaved.Load(TempTobjFile))
        ' After reloading from disk, AddrU must be Mirror while AddrV reads Repeat. Files must
        ' hold only the renamed path.
        Assert.Equal(ClassSCSTobjFile.EAddr.Mirror, TempSaved.DecodedData.AddrU)
        Assert.Equal(ClassSCSTobjFile.EAddr.Repeat, TempSaved.DecodedData.AddrV)
        Assert.Equal({"/vehicle/truck/upgrade/logo_2.dds"}, TempSaved.Files)
        Assert.Empty(TakeErrors())
        ' With the open dialog cancelled there is nothing to save.
        Dim TempOpening As Task = Later(Sub() TempMenu.BEditTobjFile.PerformClick())
        Dim TempDialog As Form = WaitForForm(Function(TempForm) TempForm.GetType.Name = "DialogForm")
        OnUI(Sub()
                 Dim TempFlags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
                 ' The FileDialog is reached through the dialog form's non-public "owner" field,
                 ' and its non-public "cancelButton" is clicked.
                 Dim TempFileDialog As Object = TempDialog.GetType.GetField("owner", TempFlags).GetValue(TempDialog)
                 CType(GetType(FileDialog).GetField("cancelButton", TempFlags).GetValue(TempFileDialog), Button).PerformClick()
             End Sub)
        ' The click must return within 60000 ms after the cancel.
        Assert.True(TempOpening.Wait(60000))
        OnUI(Sub()
                 ' Cancelling still leaves one editor open. Saving it with no file loaded must
                 ' record no error.
                 Dim TempEmpty As FTobjFileEditor = Application.OpenForms.OfType(Of FTobjFileEditor).Single
                 TempEmpty.MenuFileSave.PerformClick()
                 TempEmpty.Close()
             End Sub)
        Assert.Empty(TakeErrors())
    End Sub

    ''' <summary>
    ''' The entries of a mod zip in the data folder's mod\.
    ''' </summary>
    Private Shared Function ModEntries(TempGameName As String, TempMod As String) As List(Of String)
        ' Mod zips are read from Home\<game name>\mod. Backslashes in entry names are turned into
        ' "/" and the names are sorted ordinally, so they can be compared with literal paths.
        Using TempZip = IO.Compression.ZipFile.OpenRead(Path.Combine(Home, TempGameName, "mod", TempMod & ".zip"))
            Return TempZip.Entries.Select(Function(E) E.FullName.Replace("\", "/")).OrderBy(Function(E) E, StringComparer.Ordinal).ToList
        End Using
    End Function

    <Fact>
    Public Sub MapEditorHelperExtractsTheMapThenPacksAQuickModAndTheChangedSectors()
        Dim TempMap As String = Path.Combine(GameFolder, "base", "map")
        Dim TempHelper As MyControlToolMapEditorHelper = OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.MapEditorHelper)
        Assert.Equal({"Map files for the map editor have been extracted."}, Answer(Sub() TempHelper.BExtractMapFiles.PerformClick()))
        ' The map files are extracted into the game's base\map folder: four files, with
        ' sec+0001+0000.base included.
        Assert.Equal({"europe.mbd", "europe/sec+0000+0000.aux", "europe/sec+0000+0000.base", "europe/sec+0001+0000.base"}, FilesUnder(TempMap))
        ' The map editor changes a sector and adds one.
        File.AppendAllText(Path.Combine(TempMap, "europe", "sec+0000+0000.base"), "edited")
        File.WriteAllText(Path.Combine(TempMap, "europe", "sec+0002+0000.base"), "new sector")
        Assert.Equal({"Mod is ready for map editing."}, Answer(Sub() TempHelper.BCreateQuickMod.PerformClick()))
        ' The quick mod packs all five map files under map/, whether changed or not.
        Assert.Equal({"map/europe.mbd", "map/europe/sec+0000+0000.aux", "map/europe/sec+0000+0000.base", "map/europe/sec+0001+0000.base", "map/europe/sec+0002+0000.base"}, ModEntries("Euro Truck Simulator 2", "bemquickmapmod"))
        ' The map folder still holds its five files after packing.
        Assert.Equal(5, FilesUnder(TempMap).Count)
        ' The final mod holds only the changed and new sectors, with the map's top-level files.
        OnUI(Sub() TempHelper.BCreateFinalMapMod.PerformClick())
        Dim TempPack As MyControlToolMapEditorHelperPackMod = Screen()
        ' The name "Standin Map" must give the zip name "standinmap", as ModEntries reads it
        ' below.
        OnUI(Sub() TempPack.Controls.Find("TName", True).Single.Text = "Standin Map")
        Assert.Equal({"Mod is now ready to activate in ETS2."}, Answer(Sub() TempPack.BPackMod.PerformClick()))
        ' Only map/ entries are checked. The unchanged .aux and sec+0001+0000.base are left out,
        ' and the changed and new sectors are kept with europe.mbd.
        Assert.Equal({"map/europe.mbd", "map/europe/sec+0000+0000.base", "map/europe/sec+0002+0000.base"}, ModEntries("Euro Truck Simulator 2", "standinmap").Where(Function(E) E.StartsWith("map/")))
        Assert.Empty(TakeErrors())
    End Sub

    <Fact>
    Public Sub GetKnownItemsListsEveryArchivesItemsAndLeavesTheArchivesAsTheyWere()
        EnsureStarted()
        ' Every archive's bytes are snapshotted before the run, so the end of the test can prove
        ' the run left them unchanged.
        Dim TempArchives = Directory.GetFiles(GameFolder, "*.scs").ToDictionary(Function(F) Path.GetFileName(F), Function(F) File.ReadAllBytes(F))
        Dim TempOutput As String = Directory.CreateDirectory(Path.Combine(Home, "Known Items")).FullName
        ' The Developer flag is turned on for this run only. Finally turns it off even if the run
        ' fails, so later tests see it off.
        OnUI(Sub() MyData.Config.SetData("Developer", "true"))
        Try
            Dim TempScreen As MyControlDeveloperGetKnownItems = OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.GetKnownItems)
            Answer(Sub() TempScreen.BOutputFolder.PerformClick(), TempOutput)
            Assert.Equal({"Finished."}, Answer(Sub() TempScreen.BStart.PerformClick()))
        Finally
            OnUI(Sub() MyData.Config.SetData("Developer", "false"))
        End Try
        ' Per archive: its name, its item count, then each item's path.
        Dim TempLines = File.ReadAllLines(Path.Combine(TempOutput, "ETS2_KnownItems.txt")).ToList
        Dim TempListed As New List(Of String)
        Do While TempLines.Count > 0
            Dim TempName As String = TempLines(0)
            ' The items are sorted ordinally before comparing, so the order they are written in
            ' doesn't matter. For example, a count line of "12" takes 12 items, and 14 lines are
            ' removed.
            Dim TempItems = TempLines.Skip(2).Take(CInt(TempLines(1))).OrderBy(Function(I) I, StringComparer.Ordinal).ToList
            Assert.Equal(ArchiveItems(TempName), TempItems)
            TempListed.Add(TempName)
            TempLines.RemoveRange(0, 2 + TempItems.Count)
        Loop
        ' The listed names must equal the archive file names exactly, so each archive appears in
        ' one block.
        Assert.Equal(TempArchives.Keys.OrderBy(Function(N) N), TempListed.OrderBy(Function(N) N))
        For Each TempArchive In TempArchives
            Assert.Equal(TempArchive.Value, File.ReadAllBytes(Path.Combine(GameFolder, TempArchive.Key)))
        Next
        Assert.Empty(TakeErrors())
    End Sub

    <Fact>
    Public Sub OnTheFreeEditionTheModderToolsAndGetKnownItemsOnlyShowTheProMessage()
        EnsureStarted()
        ' Developer is on so that the GetKnownItems button can be looked up. The Free license is
        ' set after the game is chosen.
        OnUI(Sub() MyData.Config.SetData("Developer", "true"))
        ChooseGame(ClassSCS.EGame.ETS2)
        OnUI(Sub() MyData.Config.SoftwareLicense = ClassConfig.ESoftwareLicense.Free)
        Try
            For Each TempType In {ClassDataMods.EModType.SCSFileManager, ClassDataMods.EModType.TextureManager, ClassDataMods.EModType.MapEditorHelper, ClassDataMods.EModType.GetKnownItems}
                Dim TempButton = MenuButtons().First(Function(B) B.MyModType = TempType)
                ' Each of the four tool buttons shows only the PRO message.
                Assert.Equal({"This option is only available in the PRO edition."}, Answer(Sub() TempButton.BSelector.PerformClick()))
                ' After the message, the mod type chooser stays on screen.
                Assert.IsType(Of MyControlModTypeChooser)(Screen())
            Next
        Finally
            ' Finally restores the PRO license and turns Developer off, even if an assertion above
            ' fails.
            OnUI(Sub()
                     MyData.Config.SoftwareLicense = ClassConfig.ESoftwareLicense.PRO
                     MyData.Config.SetData("Developer", "false")
                 End Sub)
        End Try
    End Sub
End Class
