''' <summary>
''' Resolves per-game folders for the two supported games: the install folder, the documents data
''' folder, a base folder, and the paths derived from them. Each resolver treats EGame.NotSet as
''' CurrentGame, then tries the value stored in config, then a fallback, then optionally a folder
''' dialog. Any non-empty result is written back to config with a trailing backslash. Properties
''' such as ModFolder, ProfilesFolder and MapEditPath build on these resolvers, so reading them can
''' open a dialog unless TempAllowUserInput is False.
''' </summary>
Public Class ClassSCS
    Private Const MaxDriversATS As Integer = 255
    Private Const MaxDriversETS2 As Integer = 278

    Public BaseFiles As New ClassSCSBaseFiles
    ''' <summary>
    ''' Exposed read-only through BaseFolders, so the instance itself cannot be replaced from
    ''' outside, unlike BaseFiles.
    ''' </summary>
    Private ReadOnly _BaseFolders As New ClassSCSBaseFolders
    Private _CurrentGame As EGame = EGame.NotSet


    Public ReadOnly Property BaseFolders As ClassSCSBaseFolders
        Get
            Return _BaseFolders
        End Get
    End Property

    Public ReadOnly Property OfficialATSDocGameFolder() As String
        Get
            ' Built from the user's Documents folder with a trailing backslash, so DataFolder can
            ' append names such as profiles\ directly.
            Return My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\American Truck Simulator\"
        End Get
    End Property

    Public ReadOnly Property OfficialETS2DocGameFolder() As String
        Get
            Return My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Euro Truck Simulator 2\"
        End Get
    End Property

    Public Property CurrentGame() As EGame
        Get
            Return _CurrentGame
        End Get
        Set(ByVal TempGame As EGame)
            ' The loaded archives belong to one game's install folder.
            If TempGame <> _CurrentGame Then BaseFiles = New ClassSCSBaseFiles
            _CurrentGame = TempGame
        End Set
    End Property


    ''' <summary>
    ''' NotSet falls back to CurrentGame; every value other than ATS, including None and an
    ''' unresolved NotSet, gets the MaxDriversETS2 limit.
    ''' </summary>
    Public ReadOnly Property MaxDrivers(Optional ByVal TempGame As EGame = EGame.NotSet) As Integer
        Get
            If TempGame = EGame.NotSet Then
                TempGame = CurrentGame
            End If

            Select Case TempGame
                Case EGame.ATS
                    Return MaxDriversATS
                Case Else
                    Return MaxDriversETS2
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Delegates to GetDataFolderValue; TempAllowUserInput defaults to True, so a plain read may
    ''' show a folder dialog.
    ''' </summary>
    Public ReadOnly Property DataFolder(Optional ByVal TempGame As EGame = EGame.NotSet, Optional ByVal TempAllowUserInput As Boolean = True) As String
        Get
            Return GetDataFolderValue(TempGame, TempAllowUserInput)
        End Get
    End Property

    Public ReadOnly Property GameFolder(Optional ByVal TempGame As EGame = EGame.NotSet, Optional ByVal TempAllowUserInput As Boolean = True) As String
        Get
            Return GetGameFolder(TempGame, TempAllowUserInput)
        End Get
    End Property


    Public ReadOnly Property BaseFolder(Optional ByVal TempGame As EGame = EGame.NotSet, Optional ByVal TempAllowUserInput As Boolean = True) As String
        Get
            Return GetBaseFolder(TempGame, TempAllowUserInput)
        End Get
    End Property


    Public ReadOnly Property MapEditPath(Optional ByVal TempGame As EGame = EGame.NotSet, Optional ByVal TempAllowUserInput As Boolean = True) As String
        Get
            Return GetValueMapEditPath(TempGame, TempAllowUserInput)
        End Get
    End Property

    Public ReadOnly Property MapEditFolder(Optional ByVal TempGame As EGame = EGame.NotSet, Optional ByVal TempAllowUserInput As Boolean = True) As String
        Get
            Return GetValueMapEditFolder(TempGame, TempAllowUserInput)
        End Get
    End Property


    Public ReadOnly Property ProfilesFolder() As String
        Get
            ' Uses the current game's data folder and returns an empty string when there is none
            ' or when it has no profiles subfolder; each DataFolder() read runs the full resolver
            ' again.
            If Not DataFolder() = "" Then
                If System.IO.Directory.Exists(DataFolder() & "profiles\") Then
                    Return DataFolder() & "profiles\"
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property ModFolder(Optional ByVal TempGame As EGame = EGame.NotSet) As String
        Get
            If TempGame = EGame.NotSet Then
                TempGame = CurrentGame
            End If
            ' With a data folder of C:\Docs\Game\ this gives C:\Docs\Game\mod\; with no data
            ' folder it is just mod\.
            Return DataFolder(TempGame) & "mod\"
        End Get
    End Property


    Public ReadOnly Property MapDataBaseFileName(Optional ByVal TempGame As EGame = EGame.NotSet, Optional ByVal TempAllowUserInput As Boolean = True) As String
        Get
            If TempGame = EGame.NotSet Then
                TempGame = CurrentGame
            End If
            ' Appends the extension to the map folder name, so ATS gives usa.mbd and ETS2 gives
            ' europe.mbd; any other game gives .mbd alone.
            Return MapEditFolder(TempGame, TempAllowUserInput) & ".mbd"
        End Get
    End Property

    Public Shared Function EGameValueFromString(ByVal TempString As String) As EGame
        Dim RetVal As EGame

        ' Enum.Parse matches member names case-sensitively and also accepts numeric text such as 1
        ' for ETS2; it throws ArgumentException for text it cannot parse.
        RetVal = CType([Enum].Parse(GetType(EGame), TempString), EGame)

        Return RetVal
    End Function

    Public Function DoesPlayerHaveATS(Optional ByVal TempAllowUserInput As Boolean = True) As Boolean
        Dim RetVal As Boolean

        ' Passing False avoids any dialog; an unresolved folder is an empty string, for which
        ' Directory.Exists returns False.
        RetVal = (System.IO.Directory.Exists(DataFolder(EGame.ATS, TempAllowUserInput)))

        Return RetVal
    End Function

    Public Function DoesPlayerHaveETS2(Optional ByVal TempAllowUserInput As Boolean = True) As Boolean
        Dim RetVal As Boolean

        RetVal = (System.IO.Directory.Exists(DataFolder(EGame.ETS2, TempAllowUserInput)))

        Return RetVal
    End Function

    Public Function DoesModAlreadyExist(ByVal TempModInfo As ClassModInfo, ByVal TempGame As EGame) As Boolean
        Dim RetVal As Boolean

        ' Checks for a zip named after the mod in the current game's mod folder.
        If System.IO.File.Exists(ModFolder() & TempModInfo.NameForPackCharUnlimited & ".zip") Then
            RetVal = True
        End If
        Return RetVal
    End Function

    Public Function DoesModAlreadyExistObsolete(ByVal TempModName As String, ByVal TempGame As EGame) As Boolean
        Dim RetVal As Boolean

        If System.IO.File.Exists(ModFolder() & TempModName & ".zip") Then
            RetVal = True
        End If
        Return RetVal
    End Function

    Public Function GetProfileNames(Optional ByVal TempGame As EGame = EGame.NotSet) As List(Of ClassSCSProfile)
        Dim RetVal As New List(Of ClassSCSProfile)
        If TempGame = EGame.NotSet Then
            TempGame = CurrentGame
        End If

        ' An empty ProfilesFolder yields an empty list rather than an error.
        If Not ProfilesFolder = "" Then

            ' Each profile subfolder name is assigned as HexadecimalName, and only profiles whose
            ' ErrorInName is False are returned.
            For Each TempFolder As String In System.IO.Directory.GetDirectories(ProfilesFolder)
                Dim TempProfile As New ClassSCSProfile

                TempProfile.HexadecimalName = MyLibs.Files.GetFileNoPath(TempFolder)

                If TempProfile.ErrorInName = False Then
                    RetVal.Add(TempProfile)
                End If
            Next
        End If

        Return RetVal
    End Function

    ''' <summary>
    ''' Applies the same NotSet-to-CurrentGame rule that the resolvers apply inline.
    ''' </summary>
    Public Function GetGameFrom(ByVal TempGame As EGame) As EGame
        Dim RetVal As EGame = TempGame
        If RetVal = EGame.NotSet Then
            RetVal = CurrentGame
        End If

        Return RetVal
    End Function

    Private Function GetGameFolder(Optional ByVal TempGame As EGame = EGame.NotSet, Optional ByVal TempAllowUserInput As Boolean = True) As String
        Dim RetVal As String = ""

        If TempGame = EGame.NotSet Then
            TempGame = CurrentGame
        End If

        ' Games other than ATS and ETS2, such as None, get an empty string without touching
        ' config.
        If TempGame = EGame.ATS Or TempGame = EGame.ETS2 Then
            ' The config key is the prefix plus the enum name, for example
            ' ClassSCS.GameFolderETS2.
            Dim TempGamePath As String = MyData.Config.GetData("ClassSCS.GameFolder" & TempGame.ToString(), "")

            If Not TempGamePath = "" Then
                ' A stored path that no longer exists is not retried through the registry or the
                ' default path; only the dialog can replace it.
                If IO.Directory.Exists(TempGamePath) Then
                    RetVal = TempGamePath
                Else
                    If TempAllowUserInput Then
                        Dim TempDialog As New DGetGameFolder(TempGame)

                        If TempDialog.ShowDialog = DialogResult.OK Then
                            RetVal = TempDialog.SelectedFolder
                        End If
                    End If
                End If
            Else
                Dim TempAppID As String = MyLibs.SteamWorkshop.GetAppID(TempGame)
                ' Reads InstallLocation from the uninstall registry entry for the game's app ID.
                ' The empty default, or Nothing when the key is absent, both compare equal to an
                ' empty string in Visual Basic.
                Dim TempInstallLocation As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\Steam App " & TempAppID, "InstallLocation", "")

                If Not TempInstallLocation = "" Then
                    If IO.Directory.Exists(TempInstallLocation) Then
                        RetVal = TempInstallLocation
                    Else
                        If TempAllowUserInput Then
                            Dim TempDialog As New DGetGameFolder(TempGame)

                            If TempDialog.ShowDialog = DialogResult.OK Then
                                RetVal = TempDialog.SelectedFolder
                            End If
                        End If
                    End If

                Else
                    ' Falls back to the default library location under Program Files (x86); the
                    ' checked path has no trailing backslash, while the stored one adds it.
                    If TempGame = EGame.ATS Then
                        If IO.Directory.Exists("C:\Program Files (x86)\Steam\steamapps\common\American Truck Simulator") Then
                            TempGamePath = "C:\Program Files (x86)\Steam\steamapps\common\American Truck Simulator\"
                            RetVal = TempGamePath
                        End If
                    End If
                    If TempGame = EGame.ETS2 Then
                        If IO.Directory.Exists("C:\Program Files (x86)\Steam\steamapps\common\Euro Truck Simulator 2") Then
                            TempGamePath = "C:\Program Files (x86)\Steam\steamapps\common\Euro Truck Simulator 2\"
                            RetVal = TempGamePath
                        End If
                    End If

                    ' TempGamePath is still empty here only when neither default folder exists,
                    ' and that is when the dialog is offered.
                    If TempGamePath = "" Then
                        If TempAllowUserInput Then
                            Dim TempDialog As New DGetGameFolder(TempGame)

                            If TempDialog.ShowDialog = DialogResult.OK Then
                                RetVal = TempDialog.SelectedFolder
                            End If
                        End If
                    End If

                End If
            End If

            'END trying to find installpath in registry
            If Not RetVal = "" Then
                ' The trailing backslash lets callers append names directly, as MapEditPath does
                ' with base\map\. The normalised value is then saved, so later calls take the
                ' config branch.
                If Not RetVal.EndsWith("\") Then
                    RetVal = RetVal + "\"
                End If

                MyData.Config.SetData("ClassSCS.GameFolder" & TempGame.ToString(), RetVal)
            End If
        End If

        Return RetVal
    End Function

    Private Function GetDataFolderValue(Optional ByVal TempGame As EGame = EGame.NotSet, Optional ByVal TempAllowUserInput As Boolean = True) As String
        Dim RetVal As String = ""
        Dim TempDefaultValue As String

        If TempGame = EGame.NotSet Then
            TempGame = CurrentGame
        End If

        TempDefaultValue = ""

        ' The default is the game's documents folder, with ETS2's used for any value other than
        ' ATS; it is consulted only for ATS or ETS2.
        If TempGame = EGame.ATS Then
            TempDefaultValue = OfficialATSDocGameFolder
        Else
            TempDefaultValue = OfficialETS2DocGameFolder
        End If

        If TempGame = EGame.ATS Or TempGame = EGame.ETS2 Then
            Dim TempDataPath As String = MyData.Config.GetData("ClassSCS.DataFolder" & TempGame.ToString(), "")

            ' Unlike the game folder, the default is tried before any dialog, both when no value
            ' is stored and when the stored one has vanished.
            If Not TempDataPath = "" Then
                If System.IO.Directory.Exists(TempDataPath) Then
                    RetVal = TempDataPath
                Else
                    If System.IO.Directory.Exists(TempDefaultValue) Then
                        RetVal = TempDefaultValue
                    End If
                End If
            Else
                If System.IO.Directory.Exists(TempDefaultValue) Then
                    RetVal = TempDefaultValue
                End If
            End If

            ' The dialog is the last resort and appears only if neither the stored folder nor the
            ' default folder exists.
            If RetVal = "" And TempAllowUserInput = True Then
                Dim TempDialog As New DGetDocGameFolder(TempGame)

                ' A cancelled dialog leaves the result empty, so nothing is written to config and
                ' the next call tries again.
                If TempDialog.ShowDialog = DialogResult.OK Then
                    RetVal = TempDialog.SelectedFolder
                End If
            End If

            If Not RetVal = "" Then
                If Not RetVal.EndsWith("\") Then
                    RetVal = RetVal + "\"
                End If

                MyData.Config.SetData("ClassSCS.DataFolder" & TempGame.ToString(), RetVal)
            End If
        End If

        Return RetVal
    End Function

    Private Function GetBaseFolder(Optional ByVal TempGame As EGame = EGame.NotSet, Optional ByVal TempAllowUserInput As Boolean = True) As String
        Dim RetVal As String = ""

        If TempGame = EGame.NotSet Then
            TempGame = CurrentGame
        End If

        If TempGame = EGame.ATS Or TempGame = EGame.ETS2 Then
            Dim TempBasePath As String = MyData.Config.GetData("ClassSCS.BaseFolder" & TempGame.ToString(), "")

            ' The base folder has no automatic default: without a valid stored value the only
            ' source is the dialog, so with TempAllowUserInput False the result is empty.
            If Not TempBasePath = "" Then
                If IO.Directory.Exists(TempBasePath) Then
                    RetVal = TempBasePath
                Else
                    If TempAllowUserInput = True Then
                        Dim TempDialog As New DGetBaseFolder(TempGame)

                        If TempDialog.ShowDialog = DialogResult.OK Then
                            RetVal = TempDialog.SelectedFolder
                        End If
                    End If
                End If
            Else
                If TempAllowUserInput = True Then
                    Dim TempDialog As New DGetBaseFolder(TempGame)

                    If TempDialog.ShowDialog = DialogResult.OK Then
                        RetVal = TempDialog.SelectedFolder
                    End If
                End If
            End If

            If Not RetVal = "" Then
                If Not RetVal.EndsWith("\") Then
                    RetVal = RetVal + "\"
                End If

                MyData.Config.SetData("ClassSCS.BaseFolder" & TempGame.ToString(), RetVal)
            End If
        End If

        Return RetVal
    End Function

    Private Function GetValueMapEditPath(Optional ByVal TempGame As EGame = EGame.NotSet, Optional ByVal TempAllowUserInput As Boolean = True) As String
        Dim RetVal As String = ""

        If TempGame = EGame.NotSet Then
            TempGame = CurrentGame
        End If

        If TempGame = EGame.ATS Then
            RetVal = GameFolder(TempGame, TempAllowUserInput) & "base\map\" & MapEditFolder() & "\"
        End If

        If TempGame = EGame.ETS2 Then
            RetVal = GameFolder(TempGame, TempAllowUserInput) & "base\map\" & MapEditFolder() & "\"
        End If

        Return RetVal
    End Function

    Private Function GetValueMapEditFolder(Optional ByVal TempGame As EGame = EGame.NotSet, Optional ByVal TempAllowUserInput As Boolean = True) As String
        Dim RetVal As String = ""

        If TempGame = EGame.NotSet Then
            TempGame = CurrentGame
        End If

        If TempGame = EGame.ATS Then
            RetVal = "usa"
        End If

        If TempGame = EGame.ETS2 Then
            RetVal = "europe"
        End If


        Return RetVal
    End Function

    ''' <summary>
    ''' NotSet is the default for the optional game parameters and is replaced by CurrentGame; None
    ''' is a separate value that every folder resolver answers with an empty string.
    ''' </summary>
    Public Enum EGame
        NotSet = -1
        ATS = 0
        ETS2 = 1
        None = 2
    End Enum


End Class
