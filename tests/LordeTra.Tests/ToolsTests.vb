Imports System.IO.Compression
Imports System.Reflection

''' <summary>
''' Jobs 14-18 (Console, Config File, Copy Profile Settings, Multi Mod, Mod Conflicts) from the main menu's buttons to
''' the files they write in the data folder, and the config line and conflict rules they rest on.
''' </summary>
Public Class ToolsTests

    ''' <summary>
    ''' Errors listed before the test (the start's update check, earlier tests) are not the job's.
    ''' </summary>
    Public Sub New()
        ' xUnit builds a new instance for each test, so this empties the error list before every
        ' test; the returned errors are thrown away.
        TakeErrors()
    End Sub

    ''' <summary>
    ''' Clicks the button as a user does, answers OK to the message box the click ends with and waits until the click
    ''' has ended; returns the box's text.
    ''' </summary>
    Private Shared Function ClickAndAnswer(TempButton As Button) As String
        ' The returned text is what the tests compare against messages such as "Saved." or
        ' "Profile copied.".
        Return Click(TempButton, Function() AnswerBox(DialogResult.OK))
    End Function

    Private Shared Function DataFolder(TempGame As ClassSCS.EGame) As String
        ' ATS maps to the American folder; every other game value, ETS2 included, maps to the Euro
        ' Truck Simulator 2 folder.
        Return Path.Combine(Home, If(TempGame = ClassSCS.EGame.ATS, "American Truck Simulator", "Euro Truck Simulator 2"))
    End Function

    Private Shared Function ZipText(TempZip As ZipArchive, TempEntry As String) As String
        ' GetEntry gives Nothing for a missing entry, so a wrong entry name fails here with a null
        ' reference rather than an assertion message.
        Using TempReader As New StreamReader(TempZip.GetEntry(TempEntry).Open)
            Return TempReader.ReadToEnd
        End Using
    End Function

    <Fact>
    Public Sub ConsoleSavesItsSwitchesInConfigCfg()
        Dim TempScreen As MyControlToolConsole = OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.Console)
        OnUI(Sub() TempScreen.ChActivateConsole.Checked = True)
        Assert.Equal("Saved.", ClickAndAnswer(TempScreen.BSave))
        Dim TempLines = File.ReadAllLines(Path.Combine(DataFolder(ClassSCS.EGame.ETS2), "config.cfg"))
        ' Ticking the console box also writes g_developer as 1, and the second save turns both
        ' back to 0, so the two keys follow the one box; the other lines hold what the data
        ' folder's config already had.
        Assert.Equal({"uset g_console ""1""", "uset g_minicon ""0""", "uset g_developer ""1""", "uset g_save_indicator ""1""", "uset g_pedestrian ""1""", "uset g_traffic ""1""", "uset g_lang ""en_gb""", "uset r_fullscreen ""0""", "uset s_master_volume ""0.8"""}, TempLines)
        ' A second save on the same screen writes what it shows.
        OnUI(Sub() TempScreen.ChActivateConsole.Checked = False)
        Assert.Equal("Saved.", ClickAndAnswer(TempScreen.BSave))
        ' Take(3) compares only the lines the console box governs, so the check holds whatever the
        ' rest of the file says.
        Assert.Equal({"uset g_console ""0""", "uset g_minicon ""0""", "uset g_developer ""0"""}, File.ReadAllLines(Path.Combine(DataFolder(ClassSCS.EGame.ETS2), "config.cfg")).Take(3))
        TempScreen = OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.Console)
        ' Reopening the job reads the 0 values back from the file, so neither the console nor the
        ' mini console box may show as ticked.
        Assert.False(OnUI(Function() TempScreen.ChActivateConsole.Checked OrElse TempScreen.ChActivateMiniConsole.Checked))
        Assert.Empty(TakeErrors())
    End Sub

    <Fact>
    Public Sub ConfigFileSavesItsSettingsInConfigCfg()
        Dim TempScreen As MyControlToolConfigFile = OpenJob(ClassSCS.EGame.ATS, ClassDataMods.EModType.ConfigFile)
        ' All three changes are made in one OnUI call, before the save reads them.
        OnUI(Sub()
                 TempScreen.Ch_g_save_indicator.Checked = False
                 TempScreen.Ch_g_pedestrian.Checked = False
                 TempScreen.Num_g_traffic.Value = 5
             End Sub)
        Assert.Equal("Saved.", ClickAndAnswer(TempScreen.BSave))
        Dim TempLines = File.ReadAllLines(Path.Combine(DataFolder(ClassSCS.EGame.ATS), "config.cfg"))
        ' The ATS folder has its own config.cfg, so the console test's writes to the ETS2 file
        ' don't reach it; only the three changed settings differ.
        Assert.Equal({"uset g_console ""0""", "uset g_minicon ""0""", "uset g_developer ""0""", "uset g_save_indicator ""0""", "uset g_pedestrian ""0""", "uset g_traffic ""5""", "uset g_lang ""en_gb""", "uset r_fullscreen ""0""", "uset s_master_volume ""0.8"""}, TempLines)
        TempScreen = OpenJob(ClassSCS.EGame.ATS, ClassDataMods.EModType.ConfigFile)
        Assert.Equal({False, False}, OnUI(Function() {TempScreen.Ch_g_save_indicator.Checked, TempScreen.Ch_g_pedestrian.Checked}))
        ' The box's Value is a Decimal, hence 5D; an Integer 5 would not be equal to it in
        ' Assert.Equal.
        Assert.Equal(5D, OnUI(Function() TempScreen.Num_g_traffic.Value))
        ' A traffic value past the box's 1 to 9 shows as the nearest end.
        File.WriteAllText(Path.Combine(DataFolder(ClassSCS.EGame.ATS), "config.cfg"), File.ReadAllText(Path.Combine(DataFolder(ClassSCS.EGame.ATS), "config.cfg")).Replace("g_traffic ""5""", "g_traffic ""12"""))
        ' The file was edited to 12, a value the screen itself can't write, so reopening forces
        ' the load to fit it into the box: 12 lies above 9 and shows as 9.
        TempScreen = OpenJob(ClassSCS.EGame.ATS, ClassDataMods.EModType.ConfigFile)
        Assert.Equal(9D, OnUI(Function() TempScreen.Num_g_traffic.Value))
        Assert.Empty(TakeErrors())
    End Sub

    ''' <summary>
    ''' The first uset line of a key counts (the prefix in any case, the value between the first and last quote); a
    ''' repeated key and a line without quotes are reported. Save writes nothing until a value changes, then writes
    ''' changed settings as uset lines, keeps the other settings' lines, and drops comments and reported lines.
    ''' </summary>
    <Fact>
    Public Sub ConfigLinesAreReadAndWrittenBack()
        ' ClassSCSConfig is built without a game argument; the game chosen here is what makes it
        ' read the ETS2 file.
        ChooseGame(ClassSCS.EGame.ETS2)
        Dim TempFile As String = Path.Combine(DataFolder(ClassSCS.EGame.ETS2), "config.cfg")
        Dim TempOriginal As String = File.ReadAllText(TempFile)
        Try
            ' Traced: the comment line is skipped, USET g_a counts despite its upper case, g_b
            ' keeps its inner quotes because only the first and last quote bound the value, the
            ' second g_a and the unquoted line are the two reported lines, and g_c reads as 3.
            File.WriteAllLines(TempFile, {"# comment", "USET g_a ""1""", "uset g_b ""say ""hi"" """, "uset g_a ""2""", "no quotes", "uset g_c ""3"""})
            Dim TempConfig As New ClassSCSConfig
            ' Load returns True even with two reported lines, so reports don't fail the load.
            Assert.True(OnUI(Function() TempConfig.Load()))
            ' Keys come back in file order, and the repeated g_a adds no second key.
            Assert.Equal({"g_a", "g_b", "g_c"}, TempConfig.Data.Keys)
            Assert.Equal({"1", "say ""hi"" ", "3"}, TempConfig.Data.Values.Select(Function(TempLine) TempLine.NewValue))
            ' Taking the two reports also empties the list, so the final Assert.Empty checks only
            ' what Save adds.
            Assert.Equal(2, TakeErrors().Count)
            OnUI(Sub() TempConfig.Save())
            ' Nothing changed yet, so all six lines are still on disk, including the comment and
            ' the reported lines.
            Assert.Equal(6, File.ReadAllLines(TempFile).Length)
            TempConfig.Data("g_c").NewValue = "4"
            OnUI(Sub() TempConfig.Save())
            ' g_a and g_b keep their original text, prefix case included, while g_c is rewritten
            ' as a lower-case uset line holding 4.
            Assert.Equal({"USET g_a ""1""", "uset g_b ""say ""hi"" """, "uset g_c ""4"""}, File.ReadAllLines(TempFile))
        Finally
            ' Restoring the text leaves later tests the data folder's own config.cfg, even when an
            ' assertion above fails.
            File.WriteAllText(TempFile, TempOriginal)
        End Try
        Assert.Empty(TakeErrors())
    End Sub

    <Fact>
    Public Sub CopyProfileSettingsCopiesSettingsFilesButNotTheProfile()
        Dim TempScreen As MyControlToolProfileCopy = OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.ProfileCopyTool)
        ' The names are sorted first, so the check doesn't depend on the order the combo box lists
        ' the profiles in.
        Assert.Equal({"Alice", "Bruno"}, OnUI(Function() TempScreen.ComboSourceProfile.Items.Cast(Of String).OrderBy(Function(TempName) TempName).ToArray))
        OnUI(Sub()
                 TempScreen.ComboSourceProfile.SelectedItem = "Bruno"
                 TempScreen.ComboDestProfile.SelectedItem = "Bruno"
             End Sub)
        ' With the same profile as source and destination, the copy button stays disabled.
        Assert.False(OnUI(Function() TempScreen.BCopy.Enabled))
        OnUI(Sub() TempScreen.ComboDestProfile.SelectedItem = "Alice")
        Assert.Equal("Profile copied.", ClickAndAnswer(TempScreen.BCopy))
        Dim TempProfiles As String = Path.Combine(DataFolder(ClassSCS.EGame.ETS2), "profiles")
        For Each TempName As String In {"config.cfg", "controls.sii"}
            ' Each listed settings file must read the same in both profile folders after the copy.
            Assert.Equal(File.ReadAllText(Path.Combine(TempProfiles, "4272756E6F", TempName)), File.ReadAllText(Path.Combine(TempProfiles, "416C696365", TempName)))
        Next
        ' profile.sii is not copied over: the destination's file still names its own profile.
        Assert.Contains("""Alice""", File.ReadAllText(Path.Combine(TempProfiles, "416C696365", "profile.sii")))
        Assert.Empty(TakeErrors())
    End Sub

    <Fact>
    Public Sub MultiModPacksTheListedModsIntoOneZip()
        Dim TempOther As String = Path.Combine(Home, "Other Mods")
        Directory.CreateDirectory(TempOther)
        Using TempZip = ZipFile.Open(Path.Combine(TempOther, "standin_mod_c.zip"), ZipArchiveMode.Create)
            TempZip.CreateEntry("manifest.sii")
            TempZip.CreateEntry("def/standin_mod_c.sii")
            TempZip.CreateEntry("def/economy_data.sii")
        End Using
        Dim TempScreen As MyControlToolMultiMod = OpenJob(ClassSCS.EGame.ATS, ClassDataMods.EModType.MultiMod)
        ' Adds the listed stand-in mods (mod\ also holds the mods other tests pack).
        Dim TempAdd = Sub() OnUI(Sub()
                                     ' The tiles are copied to a list before clicking, so clicks
                                     ' that change the panel can't disturb the loop.
                                     For Each TempMod In TempScreen.FlowModFiles.Controls.OfType(Of MyControlToolMultiModModFile).Where(Function(TempTile) TempTile.LFilename.Text.Contains("standin_mod_")).ToList
                                         TempMod.BAddRemoveMod.PerformClick()
                                     Next
                                 End Sub)
        TempAdd()
        Assert.Equal(2, OnUI(Function() TempScreen.FlowSelectedMods.Controls.Count))
        ' What the Browse button does once its folder dialog gives the folder.
        OnUI(Sub() GetType(MyControlToolMultiMod).GetMethod("ShowModFiles", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(TempScreen, {TempOther}))
        ' The same filter on the other folder adds mod C, for three selected mods.
        TempAdd()
        ' Mod B first, as dragging its tile to the top does.
        OnUI(Sub()
                 Dim TempB = TempScreen.FlowSelectedMods.Controls.OfType(Of MyControlToolMultiModModFile).First(Function(TempMod) TempMod.ModDisplayName = "Stand-in Mod B")
                 TempScreen.FlowSelectedMods.Controls.SetChildIndex(TempB, 0)
                 ' The name typed here becomes the manifest's display name and, lower-cased
                 ' without its space, the packed file multitest.zip.
                 TempScreen.Controls.Find("TName", True).OfType(Of TextBox).First.Text = "Multi Test"
             End Sub)
        Assert.Equal("Saved.", ClickAndAnswer(TempScreen.BSave))
        Dim TempList = File.ReadAllLines(OnUI(Function() MyData.Tools.MultiMod.Path & MyData.Tools.MultiMod.Filename(ClassSCS.EGame.ATS)))
        ' The list file holds full paths in panel order; only the file names are compared, so B,
        ' moved to index 0, comes first.
        Assert.Equal({"standin_mod_b.zip", "standin_mod_a.zip", "standin_mod_c.zip"}, TempList.Select(Function(TempFile) Path.GetFileName(TempFile.Replace("\", "/"))))
        Assert.Equal("Mod is now ready to activate in ATS.", ClickAndAnswer(TempScreen.BPackMod))
        Using TempZip = ZipFile.OpenRead(Path.Combine(DataFolder(ClassSCS.EGame.ATS), "mod", "multitest.zip"))
            ' Sorting ordinally puts upper-case Description.txt and ModImage.jpg ahead of def/;
            ' each path shared by several mods appears once.
            Assert.Equal({"Description.txt", "ModImage.jpg", "def/economy_data.sii", "def/standin_mod_a.sii", "def/standin_mod_b.sii", "def/standin_mod_c.sii", "manifest.sii"}, TempZip.Entries.Select(Function(TempEntry) TempEntry.FullName).OrderBy(Function(TempName) TempName, StringComparer.Ordinal))
            ' C's entry is empty, yet the packed file holds repair_price_coef.
            Assert.Contains("repair_price_coef", ZipText(TempZip, "def/economy_data.sii"))
            Assert.Contains("""Multi Test""", ZipText(TempZip, "manifest.sii"))
            Assert.Contains("Stand-in Mod B (v. 1.0)", ZipText(TempZip, "Description.txt"))
        End Using
        ' The program reads back the manifest it wrote.
        TempScreen = OpenJob(ClassSCS.EGame.ATS, ClassDataMods.EModType.MultiMod)
        Dim TempPacked = OnUI(Function() TempScreen.FlowModFiles.Controls.OfType(Of MyControlToolMultiModModFile).First(Function(TempTile) TempTile.LFilename.Text = "multitest.zip"))
        ' The packed zip now shows as an ordinary tile whose name and version come from the
        ' manifest written above.
        Assert.Equal({"Multi Test", "1.0"}, OnUI(Function() {TempPacked.ModDisplayName, TempPacked.LVersion.Text}))
        Assert.Empty(TakeErrors())
    End Sub

    <Fact>
    Public Sub ModConflictsShowsSharedFilesAndMergesThem()
        Dim TempScreen As MyControlToolModConflict = OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.ModConflict)
        Dim TempMods As String = Path.Combine(DataFolder(ClassSCS.EGame.ETS2), "mod")
        ' The path box starts at the game's mod folder, with a trailing backslash.
        Assert.Equal(DataFolder(ClassSCS.EGame.ETS2) & "\mod\", OnUI(Function() TempScreen.TPath.Text))
        ' Other tests pack mods into mod\, so the scan browses to a folder holding only the two stand-in mods; what the
        ' Browse button does once its folder dialog gives the folder.
        Dim TempFolder As String = Path.Combine(Home, "Conflict Mods")
        Directory.CreateDirectory(TempFolder)
        For Each TempName As String In {"standin_mod_a.zip", "standin_mod_b.zip"}
            File.Copy(Path.Combine(TempMods, TempName), Path.Combine(TempFolder, TempName))
        Next
        ' The private ModsPath field is set by reflection, so the scan sees only the two copies.
        OnUI(Sub() GetType(MyControlToolModConflict).GetField("ModsPath", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(TempScreen, TempFolder))
        Dim TempShow = Function(TempIncludeBase As Boolean) OnUI(Function()
                                                                     TempScreen.ChIncludeBaseFiles.Checked = TempIncludeBase
                                                                     TempScreen.BStart.PerformClick()
                                                                     ' Each row becomes one string: the two mod file
                                                                     ' names, sorted so their order on the row doesn't
                                                                     ' matter, then the shared file text.
                                                                     Return TempScreen.FlowConflicts.Controls.OfType(Of MyControlModConflictItem).Select(Function(TempConflict) String.Join(" ", {TempConflict.LModA.Text, TempConflict.LModB.Text}.Select(Function(TempFile) Path.GetFileName(TempFile.Replace("\", "/"))).OrderBy(Function(TempName) TempName)) & " " & TempConflict.TConflicts.Text.Trim).ToList
                                                                 End Function)
        Dim TempShown = TempShow(True)
        Assert.Equal(2, TempShown.Count)
        Assert.Contains("standin_mod_a.zip standin_mod_b.zip def\economy_data.sii", TempShown)
        Assert.Contains(TempShown, Function(TempText) TempText.StartsWith("def.scs standin_mod_") AndAlso TempText.EndsWith(" def\economy_data.sii"))
        ' Unticking base files drops the def.scs row, leaving the A-B conflict.
        Assert.Equal({"standin_mod_a.zip standin_mod_b.zip def\economy_data.sii"}, TempShow(False))
        Dim TempItem As MyControlModConflictItem = OnUI(Function() TempScreen.FlowConflicts.Controls(0))
        ' After the last scan only the A-B row remains, so it is the first row.
        Dim TempMerger = OpenDialog(Of FModConflictModMerger)(Sub() TempItem.BMergeMods.PerformClick())
        Dim TempMerged As List(Of String) = Nothing
        Try
            TempMerged = OnUI(Function()
                                  For TempIndex As Integer = 0 To TempMerger.ListModA.Items.Count - 1
                                      TempMerger.ListModA.SetSelected(TempIndex, True)
                                  Next
                                  TempMerger.BAddLinesA.PerformClick()
                                  ' Mod B's tab shows, then its lines that A lacks are added.
                                  TempMerger.TabControl1.SelectedTab = TempMerger.TabModB
                                  For TempIndex As Integer = 0 To TempMerger.ListModB.Items.Count - 1
                                      ' Only B's lines that are missing from A's list are
                                      ' selected, so a line both mods hold isn't added twice.
                                      TempMerger.ListModB.SetSelected(TempIndex, Not TempMerger.ListModA.Items.Contains(TempMerger.ListModB.Items(TempIndex)))
                                  Next
                                  TempMerger.BAddLinesB.PerformClick()
                                  TempMerger.TabControl1.SelectedTab = TempMerger.TabMerge
                                  Return TempMerger.ListMerge.Items.Cast(Of String).ToList
                              End Function)
            ' The merged lines keep their leading space.
            Assert.Contains(" fuel_price: 1.5", TempMerged)
            Assert.Contains(" repair_price_coef: 0.5", TempMerged)
            ' The name comes from the file and the label, lower-cased with the underscore, dot and
            ' spaces dropped: economy_data.sii BEM Merged Mod gives economydatasiibemmergedmod.
            Assert.Equal("Mod economydatasiibemmergedmod is now ready to activate in ETS2.", ClickAndAnswer(TempMerger.BPackMod))
        Finally
            ' Closing in Finally keeps the dialog from outliving a failed assertion.
            OnUI(Sub() TempMerger.Close())
        End Try
        Using TempZip = ZipFile.OpenRead(Path.Combine(TempMods, "economydatasiibemmergedmod.zip"))
            ' The packed file is the merged list joined with CRLF, with a CRLF after the last line
            ' too.
            Assert.Equal(String.Join(vbCrLf, TempMerged) & vbCrLf, ZipText(TempZip, "def/economy_data.sii"))
            Assert.NotNull(TempZip.GetEntry("ModImage.jpg"))
            Assert.Contains("economy_data.sii BEM Merged Mod", ZipText(TempZip, "manifest.sii"))
        End Using
        Assert.Empty(TakeErrors())
    End Sub

    ''' <summary>
    ''' Paths count without case and slash differences; root entries and folders don't count; owners of one path are
    ''' paired with their neighbours only (A-B, B-C).
    ''' </summary>
    <Fact>
    Public Sub ConflictsPairNeighbouringOwnersOfTheSamePath()
        ' The paths mix case and slash direction; def/ is a folder and manifest.sii sits at the
        ' root, so neither counts.
        Dim TempZips As New List(Of ClassZipFile) From {
            New ClassZipFile With {.Filename = "a.zip", .Files = New List(Of String) From {"manifest.sii", "def/", "def/X.sii", "def/a.sii"}},
            New ClassZipFile With {.Filename = "b.zip", .Files = New List(Of String) From {"manifest.sii", "def/", "DEF/x.sii"}},
            New ClassZipFile With {.Filename = "c.zip", .Files = New List(Of String) From {"def\x.sii", "def/a.sii"}}}
        ' An empty workshop list leaves only these zips to compare.
        Dim TempConflicts = OnUI(Function() ClassSCSModConflict.GetConflicts(New List(Of ClassSteamWorkshopItem), TempZips))
        ' x.sii is owned by a, b and c, giving a-b and b-c but no a-c pair; a.sii is owned by a
        ' and c alone, so they are neighbours; paths come out lower-case with backslashes.
        Assert.Equal({"a.zip b.zip def\x.sii", "b.zip c.zip def\x.sii", "a.zip c.zip def\a.sii"}, TempConflicts.Select(Function(TempConflict) TempConflict.ModA & " " & TempConflict.ModB & " " & String.Join(",", TempConflict.ConflictFiles)))
    End Sub
End Class
