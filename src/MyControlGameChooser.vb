''' <summary>
''' Start screen control that lets the user pick ATS or ETS2 and set their folders. It reports the
''' choice through GameChosen and leaves switching screens to the host.
''' </summary>
Public Class MyControlGameChooser
    ''' <summary>
    ''' Raised only by the two game buttons, and only while that button is enabled.
    ''' </summary>
    Public Event GameChosen(TempGame As ClassSCS.EGame)

    ''' <summary>
    ''' Stays True until Load has applied the saved auto-check preference, so setting the checkbox
    ''' there does not count as a user change.
    ''' </summary>
    Private Loading As Boolean = True

    '****************************************************************************************************
    '* FUNCTION:      UpdateInterface
    '* DESCRIPTION:   Update the interface hiding or showing buttons (players either have or not have ATS or ETS2 installed, even the pro version) and lables.
    '* RESULTS:       (nothing)
    '****************************************************************************************************
    Private Sub UpdateInterface()
        ' Passes False to DoesPlayerHaveATS and DoesPlayerHaveETS2. This runs on Load and again
        ' after each folder change, so the prompts below can appear each time.
        If MyData.SCS.DoesPlayerHaveATS(False) Then
            BSelectGameATS.Enabled = True

            '# If there is no game path set, show a message about it
            If MyData.SCS.GameFolder(ClassSCS.EGame.ATS, True) = "" Then
                ' A missing path only prompts; the ATS button stays enabled.
                MsgBox("Make sure to specify the game path or BEM may not work properly.")
            End If
        Else
            BSelectGameATS.Enabled = False
        End If

        If MyData.SCS.DoesPlayerHaveETS2(False) Then
            BSelectGameETS2.Enabled = True

            '# If there is no game path set, show a message about it
            If MyData.SCS.GameFolder(ClassSCS.EGame.ETS2, True) = "" Then
                MsgBox("Make sure to specify the game path or BEM may not work properly.")
            End If
        Else
            BSelectGameETS2.Enabled = False
        End If

        ' The checks are run again here rather than reused. When neither game is found, this is
        ' the only prompt shown, because the per-game path prompts run only for installed games.
        If Not MyData.SCS.DoesPlayerHaveATS(False) And Not MyData.SCS.DoesPlayerHaveETS2(False) Then
            MsgBox("The ATS and ETS2 data folders could not be found on your computer. Please use the 'Select Folders' buttons to locate the ATS and/or ETS2 folders.")
        End If
    End Sub

    '****************************************************************************************************
    '* SUB:           CheckForUpdates
    '* DESCRIPTION:   Checks for updates online
    '* RESULTS:       (nothing)
    '****************************************************************************************************
    Private Sub CheckForUpdates(Optional TempForceCheck As Boolean = False)
        '# Check if there's an older version or not
        MyLibs.WebRemote.CheckForUpdates(TempForceCheck)

        '# Update the interface with the data we got
        If MyLibs.WebRemote.NewVersionAvailable = True Then
            LNewVersion.Text = "A new version of BEM is available: " & MyLibs.WebRemote.VersionNumber
            PanelNewVersion.Visible = True
        Else
            PanelNewVersion.Visible = False
        End If

        ' News is hidden first, so it is shown only when this check returns a non-empty
        ' "latestnews" entry.
        TLatestNews.Visible = False

        ' FullData may be Nothing or lack the key, for example when the check did not run or
        ' returned nothing; in those cases the news box stays hidden.
        If Not MyLibs.WebRemote.FullData Is Nothing Then
            If MyLibs.WebRemote.FullData.ContainsKey("latestnews") Then
                If MyLibs.WebRemote.FullData("latestnews") <> "" Then
                    TLatestNews.Text = MyLibs.WebRemote.FullData("latestnews")
                    TLatestNews.Visible = True
                End If
            End If
        End If
    End Sub

    '****************************************************************************************************
    '* SUB:           MyControlGameChooser_Load
    '* DESCRIPTION:   Loads the game chooser
    '* RESULTS:       (nothing)
    '****************************************************************************************************
    Private Sub MyControlGameChooser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '# Setup the defaults
        LWin32Warning.Visible = Not Environment.Is64BitProcess Or Not Environment.Is64BitOperatingSystem()
        ' Both start hidden so they appear only if CheckForUpdates finds a new version or news.
        PanelNewVersion.Visible = False
        TLatestNews.Visible = False

        '# Update the interface with the data we got
        UpdateInterface()

        '# Check for updates
        CheckForUpdates()

        '# Check the user's preference for automatically checking for updates
        ChAutoCheckForUpdates.Checked = MyLibs.WebRemote.AutoCheck

        ' Must stay after the checkbox is set from AutoCheck; moving it earlier would make that
        ' assignment write AutoCheck back and, when True, run a second, forced update check.
        Loading = False
    End Sub

    '****************************************************************************************************
    '* SUB:           BSelectGameATS_Click
    '* DESCRIPTION:   Select that ATS has been chosen.
    '* RESULTS:       (nothing)
    '****************************************************************************************************
    Private Sub BSelectGameATS_Click(sender As Object, e As EventArgs) Handles BSelectGameATS.Click
        RaiseEvent GameChosen(ClassSCS.EGame.ATS)
    End Sub

    '****************************************************************************************************
    '* SUB:           BSelectGameETS2_Click
    '* DESCRIPTION:   Select that ETS2 has been chosen.
    '* RESULTS:       (nothing)
    '****************************************************************************************************
    Private Sub BSelectGameETS2_Click(sender As Object, e As EventArgs) Handles BSelectGameETS2.Click
        RaiseEvent GameChosen(ClassSCS.EGame.ETS2)
    End Sub

    '****************************************************************************************************
    '* SUB:           BDonate_Click
    '* DESCRIPTION:   User presses the donate button.
    '* RESULTS:       (nothing)
    '****************************************************************************************************
    Private Sub BDonate_Click(sender As Object, e As EventArgs) Handles BDonate.Click
        ' Process.Start with a URL opens it in the default browser.
        Process.Start(MyData.Config.WebLinkDonate)
    End Sub

    '****************************************************************************************************
    '* SUB:           BCredits_Click
    '* DESCRIPTION:   Display credits.
    '* RESULTS:       (nothing)
    '****************************************************************************************************
    Private Sub BCredits_Click(sender As Object, e As EventArgs) Handles BCredits.Click
        FCredits.ShowDialog(Me)
    End Sub

    '****************************************************************************************************
    '* SUB:           LinkMoreInfo_LinkClicked
    '* DESCRIPTION:   Links to the more information page about BEM.
    '* RESULTS:       (nothing)
    '****************************************************************************************************
    Private Sub LinkMoreInfo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkMoreInfo.LinkClicked
        Process.Start(MyData.Config.WebLink)
    End Sub

    '****************************************************************************************************
    '* SUB:           BReleaseInfo_Click
    '* DESCRIPTION:   Display release information dialog.
    '* RESULTS:       (nothing)
    '****************************************************************************************************
    Private Sub BReleaseInfo_Click(sender As Object, e As EventArgs) Handles BReleaseInfo.Click
        ' Shows the release notes bundled in the resources, not the online ones.
        Dim Form As New DReleaseInfo("Release information", My.Resources.ReleaseInfo)
        Form.ShowDialog(Me)
        Form.Dispose()
    End Sub

    '****************************************************************************************************
    '* SUB:           BSelectFoldersATS_Click
    '* DESCRIPTION:   Get miscelaneous folders for this game, incluiding base, installation and data paths.
    '* RESULTS:       (nothing)
    '****************************************************************************************************
    Private Sub BSelectFoldersATS_Click(sender As Object, e As EventArgs) Handles BSelectFoldersATS.Click
        Dim GetFolders As New DGetMiscFolders(ClassSCS.EGame.ATS)
        If GetFolders.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ' The three folders are saved under per-game config keys, then the interface is
            ' refreshed so the button states and prompts use the new paths. Cancelling the dialog
            ' changes nothing.
            MyData.Config.SetData("ClassSCS.GameFolderATS", GetFolders.SelectedGameFolder)
            MyData.Config.SetData("ClassSCS.DataFolderATS", GetFolders.SelectedDataFolder)
            MyData.Config.SetData("ClassSCS.BaseFolderATS", GetFolders.SelectedBaseFolder)
            UpdateInterface()
        End If
        GetFolders.Dispose()
    End Sub

    '****************************************************************************************************
    '* SUB:           BSelectFoldersETS2_Click
    '* DESCRIPTION:   Get miscelaneous folders for this game, incluiding base, installation and data paths.
    '* RESULTS:       (nothing)
    '****************************************************************************************************
    Private Sub BSelectFoldersETS2_Click(sender As Object, e As EventArgs) Handles BSelectFoldersETS2.Click
        Dim GetFolders As New DGetMiscFolders(ClassSCS.EGame.ETS2)
        If GetFolders.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ' Same as ATS but with the ETS2 keys; the key names must match the ones the SCS side
            ' reads.
            MyData.Config.SetData("ClassSCS.GameFolderETS2", GetFolders.SelectedGameFolder)
            MyData.Config.SetData("ClassSCS.DataFolderETS2", GetFolders.SelectedDataFolder)
            MyData.Config.SetData("ClassSCS.BaseFolderETS2", GetFolders.SelectedBaseFolder)
            UpdateInterface()
        End If
        GetFolders.Dispose()
    End Sub

    '****************************************************************************************************
    '* SUB:           BNewVersionInfo_Click
    '* DESCRIPTION:   Open a dialog with release information of the new release.
    '* RESULTS:       (nothing)
    '****************************************************************************************************
    Private Sub BNewVersionInfo_Click(sender As Object, e As EventArgs) Handles BNewVersionInfo.Click
        ' Shows the release text from the last update check; the button is only reachable while
        ' PanelNewVersion is visible.
        Dim Form As New DReleaseInfo("New release information", MyLibs.WebRemote.ReleaseInformation)
        Form.ShowDialog(Me)
        Form.Dispose()
    End Sub

    '****************************************************************************************************
    '* SUB:           ChAutoCheckForUpdates_CheckedChanged
    '* DESCRIPTION:   Check if the user wants to automatically check for updates at startup or not
    '* RESULTS:       (nothing)
    '****************************************************************************************************
    Private Sub ChAutoCheckForUpdates_CheckedChanged(sender As Object, e As EventArgs) Handles ChAutoCheckForUpdates.CheckedChanged
        ' Only user changes after loading are saved and acted on.
        If Loading = False Then
            MyLibs.WebRemote.AutoCheck = ChAutoCheckForUpdates.Checked
            If ChAutoCheckForUpdates.Checked = True Then
                ' Turning the option on forces an immediate check, passing True so it runs now
                ' rather than waiting for the next start.
                CheckForUpdates(True)
            Else
                ' Turning the option off hides only the new-version panel; any news already shown
                ' stays visible.
                PanelNewVersion.Visible = False
            End If
        End If
    End Sub

    '****************************************************************************************************
    '* SUB:           BDonator_Click
    '* DESCRIPTION:   Allow the user to specify his donating so we can search and send him the latest unlocked version.
    '* RESULTS:       (nothing)
    '****************************************************************************************************
    Private Sub BDonator_Click(sender As Object, e As EventArgs) Handles BDonator.Click
        Dim Input As String = InputBox("Enter the email with wich you made the donation")
    End Sub
End Class
