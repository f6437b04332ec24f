''' <summary>
'''  The classes that declaring instances of this objecte are under the namespace "LordeTra"
''' </summary>
''' <remarks></remarks>
''' <summary>
''' Controller for the economy mod screen. It owns the back button shown beside the editor and
''' packs the economy mod into the game's mod folder.
''' </summary>
Public Class ClassEconomyModPrg

    ''' <summary>
    ''' Menu Button to access the parent control to this one.
    ''' </summary>
    ''' <remarks></remarks>
    Private MenuButton As MyControlMenuButton

    Public Sub New()
        MenuButton = New MyControlMenuButton("&Mods Menu")
        MenuButton.Dock = DockStyle.Right
    End Sub

    ''' <summary>
    ''' The event handler to handle discontinueing the button when clicked
    ''' </summary>
    ''' <param name="TempMenuButton">The button that was clicked</param>
    ''' <remarks></remarks>
    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        ' The handler is detached before leaving. Each Start attaches it again, so keeping it
        ' would add one more copy per visit, and a single click would then return to the menu
        ' several times.
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToModsMenu()
    End Sub

    ''' <summary>
    ''' Start editing all values
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        Dim TempControl As New MyControlEconomyMod
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("Economy", "Modify the economy values.", ClassDataMods.EModType.Economy, CType(MyLibs.SourceFiles.GetResource("EconomyIcon"), Image))
    End Function

    ''' <summary>
    ''' Get the list of economy keys for the current game
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetEconomyKeyValues() As List(Of ClassDataModsEconomyModKeys)
        ' Each resource line splits into fields: 0 key name, 1 friendly name, 2 value type, 3
        ' decimal places, 4 description. Every line needs all five fields. Only the type parse
        ' is guarded, so a non-numeric field 3 throws out of the whole method.
        Dim Returner As New List(Of ClassDataModsEconomyModKeys)
        Dim SIIEconomyFile As ClassSCSSIIFile = MyLibs.SCS.GetSCSSIIFileFromBase("def.scs", MyData.SCS.CurrentGame, "def/economy_data.sii")
        Dim EconomyKeysList As List(Of List(Of String)) = MyLibs.SourceFiles.GetLinesData(CStr(MyLibs.SourceFiles.GetResource(MyData.SCS.CurrentGame.ToString & "_Economy_Mod_Keys")))
        For Each EconomyKey As List(Of String) In EconomyKeysList
            Dim ValueType As ClassDataModsEconomyModKeys.EValueType = ClassDataModsEconomyModKeys.EValueType.Unknown
            Try
                ' An unparsable type leaves the key as Unknown instead of dropping it from the
                ' list.
                ValueType = ClassDataModsEconomyModKeys.EValueTypeValueFromString(EconomyKey(2))
            Catch ex As Exception
                'Will be given the value Unknown.
            End Try
            Dim NewModKey As New ClassDataModsEconomyModKeys With {.KeyName = EconomyKey(0),
                                                           .UserFriendlyName = EconomyKey(1),
                                                           .ValueType = ValueType,
                                                           .DecimalPlaces = CInt(EconomyKey(3)),
                                                           .Description = EconomyKey(4)}
            ' Keys missing from the game's economy file are still returned, with no value and
            ' an error in the description.
            If SIIEconomyFile.DoesKeywordExist(NewModKey.KeyName) Then
                ' A value the user already saved takes precedence over the game's default.
                If MyData.Mods.Economy.Values.ContainsKey(NewModKey.KeyName) Then
                    NewModKey.Value = MyData.Mods.Economy.Values(NewModKey.KeyName)
                Else
                    NewModKey.Value = SIIEconomyFile.GetKeywordValue(NewModKey.KeyName)
                End If
                If ValueType = ClassDataModsEconomyModKeys.EValueType.Unknown Then
                    NewModKey.Description = "ERROR: Unknown value type: " & EconomyKey(2)
                End If
            Else
                NewModKey.Description = "ERROR: Key Not found: " & NewModKey.KeyName
            End If
            Returner.Add(NewModKey)
        Next
        Return Returner
    End Function

    ''' <summary>
    ''' Start packing all files needed.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StartPacking(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, Optional ByVal TempBasePath As String = "")
        ' True when the caller supplies a path. Files are then generated there but never
        ' zipped or deleted.
        Dim EditBasePathTextBox As Boolean = False
        'Enable working panel:
        MyLibs.UI.StartWorkingPanel(2, True)

        'Check Base Path
        If TempBasePath = "" Then
            TempBasePath = MyData.Mods.Economy.BasePath
        Else
            EditBasePathTextBox = True
        End If

        'Create file:
        Dim EconomyData As New ClassDataModsEconomy
        ' The stored economy data is replaced by a freshly loaded copy. The default base path
        ' was read before this line, so it comes from the previous object.
        EconomyData.Load()
        MyData.Mods.Economy = EconomyData

        'Generate content
        MyData.Mods.Economy.GenerateBaseContent(TempModInfo, TempGame, TempBasePath)

        'Add to work progress bar.
        MyLibs.UI.IncreaseWorkProgressValue(1)

        'Generate base files
        TempModInfo.GenerateBaseFiles(TempBasePath)


        If EditBasePathTextBox = False Then
            ' On cancel no archive is made, but the temporary folder is still deleted below.
            If MyLibs.UI.WorkCanceled = False Then
                'Create Zip File.
                TempModInfo.SendModToGame(TempBasePath, TempGame)
                'Add to work progress bar
                MyLibs.UI.IncreaseWorkProgressValue(1)
            End If

            'Delete extra files
            If IO.Directory.Exists(TempBasePath) = True Then
                Try
                    MyLibs.Files.DeleteDirectoryAndItsContents(TempBasePath, False)
                Catch ex As Exception
                    ' After this message the whole application exits, so the working panel is
                    ' never closed.
                    MsgBox("Could not erase folder: " & TempBasePath & " please try to manually deleting it or rebooting the computer." & vbNewLine & "Error: " & ex.Message)
                    End
                End Try
            End If

        End If

        'Disable working panel.
        MyLibs.UI.EndWorkingPanel()

    End Sub

End Class
