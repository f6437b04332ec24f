''' <summary>
''' Drives the program's start screen as a user would. The tests cover the game chooser, the main
''' menu's job buttons per game and Developer setting, the folder dialogs, the update check against
''' the local update server (including when it is stopped), the bundled texts and credits, and
''' window bounds kept in Config.txt. Every test runs on the one program started by EnsureStarted
''' and reaches program code through OnUI on its UI thread. Modal dialogs are opened with OpenDialog
''' and closed with CloseDialog, which waits for the call that opened them. Config values a test
''' changes are mostly put back so later tests see them unchanged.
''' </summary>
Public Class StartTests
    Private Function Chooser() As MyControlGameChooser
        ' ReturnToChooser clicks "&Main Menu" when it shows and otherwise calls ShowMainMenu, so
        ' each test starts on the chooser whatever screen an earlier test left open.
        Return ReturnToChooser()
    End Function

    <Fact>
    Public Sub ProgramStartsOnTheGameChooserWithBothGames()
        ' StartScreen is the first control on PanelMain, captured right after FMain is shown and
        ' before any test navigates.
        EnsureStarted()
        Assert.True(OnUI(Function() Main.Visible))
        Dim TempChooser = Assert.IsType(Of MyControlGameChooser)(StartScreen)
        Assert.True(OnUI(Function() TempChooser.BSelectGameETS2.Enabled And TempChooser.BSelectGameATS.Enabled))
    End Sub

    <Fact>
    Public Sub MainMenuShowsTheGroupsAndReturnsToTheChooser()
        ChooseGame(ClassSCS.EGame.ATS)
        Assert.Equal(ClassSCS.EGame.ATS, OnUI(Function() MyData.SCS.CurrentGame))
        Dim TempTypes = MenuButtons().Select(Function(TempButton) TempButton.MyModType).ToList
        Assert.Contains(ClassDataMods.EModType.Drivers, TempTypes)
        Assert.Contains(ClassDataMods.EModType.Console, TempTypes)
        Assert.Contains(ClassDataMods.EModType.SCSFileManager, TempTypes)
        ' GetKnownItems is listed only with the Developer setting on, which the next lines switch
        ' on just before choosing ETS2.
        Assert.DoesNotContain(ClassDataMods.EModType.GetKnownItems, TempTypes)
        OnUI(Sub() MyData.Config.SetData("Developer", "true"))
        ChooseGame(ClassSCS.EGame.ETS2)
        ' The menu is built by the click above, so the setting can be reset before reading the
        ' buttons: the shown menu keeps GetKnownItems while later tests run without Developer.
        OnUI(Sub() MyData.Config.SetData("Developer", ""))
        Assert.Contains(ClassDataMods.EModType.GetKnownItems, MenuButtons().Select(Function(TempButton) TempButton.MyModType))
        ' The button is clicked directly instead of through ReturnToChooser, so this step checks
        ' that the button itself brings the chooser back.
        OnUI(Sub() Main.PanelMenuButtons.Controls.OfType(Of MyControlMenuButton).First(Function(TempButton) TempButton.BMenuButton.Text = "&Main Menu").BMenuButton.PerformClick())
        Assert.IsType(Of MyControlGameChooser)(Screen())
        Assert.Empty(TakeErrors())
    End Sub

    <Fact>
    Public Sub SelectFoldersKeepsTheNewFolders()
        Dim TempChooser = Chooser()
        Dim TempOldBase As String = OnUI(Function() MyData.Config.GetData("ClassSCS.BaseFolderETS2"))
        ' The click runs through Later because the modal dialog blocks its caller until it closes.
        Dim TempDialog = OpenDialog(Of DGetMiscFolders)(Sub() TempChooser.BSelectFoldersETS2.PerformClick())
        Assert.Equal(OnUI(Function() MyData.SCS.GameFolder(ClassSCS.EGame.ETS2)), OnUI(Function() TempDialog.LGameFolder.Text))
        Directory.CreateDirectory(Home & "/New Base")
        OnUI(Sub() TempDialog.LBaseFolder.Text = Home & "/New Base")
        CloseDialog(TempDialog.OK_Button)
        ' The program keeps the folder with a backslash appended: "…/New Base" becomes "…/New
        ' Base\".
        Assert.Equal(Home & "/New Base\", OnUI(Function() MyData.SCS.BaseFolder(ClassSCS.EGame.ETS2)))
        OnUI(Sub() MyData.Config.SetData("ClassSCS.BaseFolderETS2", TempOldBase))
    End Sub

    <Fact>
    Public Sub UpdateCheckShowsTheServersReleaseAndSurvivesAStoppedServer()
        Dim TempChooser = Chooser()
        OnUI(Sub()
                 ' Unchecking first makes checking raise CheckedChanged even if the box was
                 ' already checked, so the update check runs again.
                 TempChooser.ChAutoCheckForUpdates.Checked = False
                 TempChooser.ChAutoCheckForUpdates.Checked = True
             End Sub)
        Assert.True(OnUI(Function() TempChooser.PanelNewVersion.Visible))
        Assert.Contains("9.9.9.9", OnUI(Function() TempChooser.LNewVersion.Text))
        Assert.Equal("News from the stand-in update server.", OnUI(Function() TempChooser.TLatestNews.Text))
        Dim TempInfo = OpenDialog(Of DReleaseInfo)(Sub() TempChooser.BNewVersionInfo.PerformClick())
        Assert.Contains("Release notes from the stand-in update server.", OnUI(Function() TempInfo.TText.Text))
        CloseDialog(TempInfo.OK_Button)
        ' Config.txt is read from disk, so the program is given time to write it.
        Threading.Thread.Sleep(1500)
        Assert.Contains("[ClassLibWebRemote.VerifyForUpdates]" & vbLf & "1", File.ReadAllText(Home & "/Dradetix's Easy Modding Data/Config.txt").Replace(vbCr, ""))

        ' WaitForExit makes sure the next check finds no server answering.
        UpdateServer.Kill()
        UpdateServer.WaitForExit()
        Try
            OnUI(Sub() TempChooser.ChAutoCheckForUpdates.Checked = False)
            ' Later is used because the failing check opens a message box, which would block OnUI
            ' until closed.
            Dim TempCheck = Later(Sub() TempChooser.ChAutoCheckForUpdates.Checked = True)
            Dim TempBox = WaitForForm(Function(TempForm) TempForm.GetType.Name = "MessageBoxForm")
            OnUI(Sub() TempBox.Close())
            Assert.True(TempCheck.Wait(60000))
            Assert.Contains(TakeErrors(), Function(TempError) TempError.Contains("GetSoftwareInformation"))
            Assert.True(OnUI(Function() TempChooser.BSelectGameETS2.Enabled))
        Finally
            ' Restarted in Finally so later tests have a server even when an assertion above
            ' fails.
            StartUpdateServer()
        End Try
    End Sub

    <Fact>
    Public Sub ReleaseInformationAndCreditsShowTheBundledTexts()
        Dim TempChooser = Chooser()
        Dim TempInfo = OpenDialog(Of DReleaseInfo)(Sub() TempChooser.BReleaseInfo.PerformClick())
        Assert.Equal(LordeTra.My.Resources.ReleaseInfo, OnUI(Function() TempInfo.TText.Text))
        CloseDialog(TempInfo.OK_Button)
        ' The Credits button is hidden in the chooser's designer: its click is raised directly.
        Dim TempCredits = OpenDialog(Of FCredits)(Sub() GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(TempChooser.BCredits, {EventArgs.Empty}))
        Dim TempSupporters = OnUI(Function() TempCredits.FlowSupporters.Controls.OfType(Of MyControlSupporter).ToList)
        Assert.Equal({"Supporter One", "Supporter Two", "Supporter Three"}, OnUI(Function() TempSupporters.Select(Function(TempSupporter) TempSupporter.lName.Text).ToArray))
        Assert.All(TempSupporters, Sub(TempSupporter) Assert.NotNull(TempSupporter.PicStar.Image))
        OnUI(Sub() TempCredits.Close())
    End Sub

    <Fact>
    Public Sub WindowPlaceAndSizeAreKeptAndComeBackAtTheNextStart()
        OnUI(Sub()
                 Main.WindowState = FormWindowState.Normal
                 Main.Location = New Point(40, 30)
                 Main.Size = New Size(1100, 800)
                 ' Setting Location and Size in code raises no ResizeEnd, so the handler a user's
                 ' drag would trigger is invoked directly.
                 GetType(Form).GetMethod("OnResizeEnd", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, {EventArgs.Empty})
             End Sub)
        Threading.Thread.Sleep(1500)
        Dim TempConfig As String = File.ReadAllText(Home & "/Dradetix's Easy Modding Data/Config.txt").Replace(vbCr, "")
        Assert.Contains("[FMain.Location]" & vbLf & "40,30" & vbLf, TempConfig)
        Assert.Contains("[FMain.Size]" & vbLf & "1100,800" & vbLf, TempConfig)
        ' The next start reads Config.txt and FMain's Load restores them.
        OnUI(Sub()
                 ' Moving the window elsewhere first proves RestoreSettings sets the bounds rather
                 ' than leaving them.
                 Main.SetBounds(0, 0, 900, 700)
                 MyData.Config.Load()
                 GetType(FMain).GetMethod("RestoreSettings", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, Nothing)
             End Sub)
        Assert.Equal(New Rectangle(40, 30, 1100, 800), OnUI(Function() Main.Bounds))
    End Sub
    <Fact>
    Public Sub AGameFolderWithoutBaseScsIsRefused()
        Dim TempGameFolder As String = OnUI(Function() MyData.Config.GetData("ClassSCS.GameFolderETS2"))
        Directory.CreateDirectory(Home & "/No Game")
        ' The configured folder does not exist, so asking for the game folder opens
        ' DGetGameFolder.
        OnUI(Sub() MyData.Config.SetData("ClassSCS.GameFolderETS2", Home & "/Moved Game\"))
        Dim TempFound As String = Nothing
        ' TempFound is set on the UI thread only after the dialog closes; OpenDialog returns while
        ' GameFolder is still waiting.
        Dim TempDialog = OpenDialog(Of DGetGameFolder)(Sub() TempFound = MyData.SCS.GameFolder(ClassSCS.EGame.ETS2))
        Assert.Contains("This does not seem to be the game's folder. The file 'base.scs' could not be found in the folder.", Answer(Sub() TempDialog.BBrowse.PerformClick(), Home & "/No Game"))
        Assert.False(OnUI(Function() TempDialog.OK_Button.Enabled))
        Answer(Sub() TempDialog.BBrowse.PerformClick(), TempGameFolder.TrimEnd("\"c))
        CloseDialog(TempDialog.OK_Button)
        Assert.Equal(TempGameFolder, TempFound)
        OnUI(Sub() MyData.Config.SetData("ClassSCS.GameFolderETS2", TempGameFolder))
    End Sub
End Class
