''' <summary>
''' Holds the starting money and level for a new-profile mod and persists them per game in a small
''' keyword/value text file. It also writes them into copies of the game's base economy and
''' initial-save definitions. The file name depends on the current game, so Load and Save use a
''' different file after the game changes. AdjustForLicense caps both values for the free license
''' and returns the messages to show. GenerateBaseContent needs both base files to be found;
''' otherwise it writes nothing and reports each one that is missing.
''' </summary>
Public Class ClassDataModsNewProfile
    Public StartingMoney As Integer = 1000000
    Public StartingLevel As Integer = 20
    Public ReadOnly Property Path As String
        Get
            Return MyData.Mods.Path & "New Profile\"
        End Get
    End Property
    Public ReadOnly Property BasePath As String
        Get
            Return MyData.Mods.Path & "New Profile\Base\"
        End Get
    End Property
    Public ReadOnly Property Filename As String
        Get
            Return "New Profile Data " & MyData.SCS.CurrentGame.ToString & ".txt"
        End Get
    End Property
    Public Sub Load()
        ' A missing file leaves the field defaults of 1,000,000 money and level 20.
        If IO.File.Exists(Path & Filename) Then
            Dim TempFileLines As String() = IO.File.ReadAllLines(Path & Filename)
            Me.ReadDataLines(TempFileLines.ToList)
        End If
    End Sub
    Public Sub Save()
        If Not IO.Directory.Exists(Path) Then
            IO.Directory.CreateDirectory(Path)
        End If
        If IO.File.Exists(Path & Filename) Then
            ' The previous file is sent to the recycle bin before the new one is written.
            MyLibs.Files.SendFileToRecycleBin(Path & Filename)
        End If
        IO.File.WriteAllLines(Path & Filename, GetDataLines)
    End Sub
    Public Sub GenerateBaseContent(ByRef TempModInfo As ClassModInfo, ByVal TempGame As ClassSCS.EGame, ByVal TempBasePath As String)
        If Not IO.Directory.Exists(TempBasePath) Then
            IO.Directory.CreateDirectory(TempBasePath)
        End If
        ' The level is passed to the XP lookup as StartingLevel - 1, so the default level 20 asks
        ' for the value at 19.
        Dim StartingXP As Integer = ClassSCSEconomyDataXPLevels.GetXPFromLevel(ClassSCSEconomyDataXPLevels.GetEconomyDataXPLevels, StartingLevel - 1)
        Dim EconomyDataSCSSIIFile As New ClassSCSSIIFile
        Dim GameSCSSIIFile As New ClassSCSSIIFile
        EconomyDataSCSSIIFile = MyLibs.SCS.GetSCSSIIFile(MyData.SCS.CurrentGame, "_Base_economy_data_sii")
        GameSCSSIIFile = MyLibs.SCS.GetSCSSIIFile(MyData.SCS.CurrentGame, "_Base_initial_save_normal_game_sii")
        ' Both base definitions must have parsed entries; if either is empty, nothing is written.
        If EconomyDataSCSSIIFile.Data.Count > 0 And GameSCSSIIFile.Data.Count > 0 Then
            ' All six park bonus keys, single and double across the three difficulty variants,
            ' receive the same XP amount.
            EconomyDataSCSSIIFile.SetKeywordValue("exp_park_bonus", StartingXP.ToString)
            EconomyDataSCSSIIFile.SetKeywordValue("exp_park_bonus_medium", StartingXP.ToString)
            EconomyDataSCSSIIFile.SetKeywordValue("exp_park_bonus_hard", StartingXP.ToString)
            EconomyDataSCSSIIFile.SetKeywordValue("exp_park_double_bonus", StartingXP.ToString)
            EconomyDataSCSSIIFile.SetKeywordValue("exp_park_double_bonus_medium", StartingXP.ToString)
            EconomyDataSCSSIIFile.SetKeywordValue("exp_park_double_bonus_hard", StartingXP.ToString)
            If Not IO.Directory.Exists(TempBasePath & "def") Then
                IO.Directory.CreateDirectory(TempBasePath & "def")
            End If
            IO.File.WriteAllText(TempBasePath & "def\economy_data.sii", EconomyDataSCSSIIFile.GetModifiedText)
            If Not IO.Directory.Exists(TempBasePath & "def\initial_save\normal") Then
                IO.Directory.CreateDirectory(TempBasePath & "def\initial_save\normal")
            End If
            ' Starting money goes into the initial save as money_account.
            GameSCSSIIFile.SetKeywordValue("money_account", MyData.Mods.NewProfile.StartingMoney.ToString)
            IO.File.WriteAllText(TempBasePath & "def\initial_save\normal\game.sii", GameSCSSIIFile.GetModifiedText)
        Else
            If EconomyDataSCSSIIFile.Data.Count = 0 Then
                MyLibs.UI.ShowError("ClassDataModsNewProfile.GenerateBaseContent: Could not get base entry: def/economy_data.sii in base files.")
            End If
            If GameSCSSIIFile.Data.Count = 0 Then
                MyLibs.UI.ShowError("ClassDataModsNewProfile.GenerateBaseContent: Could not get base entry: def/initial_save/normal/game_sii in base files.")
            End If
        End If
    End Sub
    Public Function AdjustForLicense() As List(Of String)
        Dim TempOutput As New List(Of String)
        Select Case MyData.Config.SoftwareLicense
            Case ClassConfig.ESoftwareLicense.Free
                ' Under the free license, money above 1,000,000 and levels above 10 are lowered,
                ' and each change adds one message. Any other license returns an empty list and
                ' leaves the values untouched.
                If StartingMoney > 1000000 Then
                    StartingMoney = 1000000
                    TempOutput.Add("Starting money has been set to 1,000,000.")
                End If
                If StartingLevel > 10 Then
                    StartingLevel = 10
                    TempOutput.Add("Starting level has been set to 10.")
                End If
        End Select
        Return TempOutput
    End Function
    Private Sub ReadDataLines(ByVal TempLines As List(Of String))
        ' Expects each keyword line to be followed by its value, and advancing Index skips that
        ' value line. An unrecognised line reports an error and stops reading, keeping values
        ' already read. Val turns non-numeric text into 0.
        For Index As Integer = 0 To TempLines.Count - 1
            Select Case TempLines(Index)
                Case "[StartingMoney]" : StartingMoney = Val(TempLines(Index + 1)) : Index += 1
                Case "[StartingLevel]" : StartingLevel = Val(TempLines(Index + 1)) : Index += 1
                Case Else : MyLibs.UI.ShowError("ClassDataModsNewProfile:ReadDataLines: Unknown Keyword: " & TempLines(Index)) : Exit For
            End Select
        Next
    End Sub
    Private Function GetDataLines() As List(Of String)
        ' Produces exactly the keyword/value layout ReadDataLines expects, in the same keyword
        ' order.
        Return New List(Of String) From {"[StartingMoney]", StartingMoney.ToString, "[StartingLevel]", StartingLevel.ToString}
    End Function
End Class
