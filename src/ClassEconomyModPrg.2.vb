''' <summary>
''' Runs the economy mod. Start shows the editor and GetMenuButton supplies its entry on the mods
''' menu. GetEconomyKeyValues builds the list of editable keys, taking a saved user value when one
''' exists and otherwise the value from the game's base economy file. StartPacking reloads economy
''' data into MyData, generates content and mod info files in a working folder, then sends them to
''' the game and deletes the folder, unless a test path was given.
''' </summary>
Public Class ClassEconomyModPrg

    Private MenuButton As New MyControlMenuButton("&Mods Menu", Nothing) With {.Dock = DockStyle.Right}

    Private Sub MenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToModsMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf MenuButtonClicked_EventHandler
        Dim TempControl As New MyControlEconomyMod
        MyLibs.UI.ShowControl(TempControl, MenuButton)
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("Economy", "Modify the economy values.", ClassDataMods.EModType.Economy, MyLibs.SourceFiles.GetResource("EconomyIcon"))
    End Function

    Public Function GetEconomyKeyValues() As List(Of ClassDataModsEconomyModKeys)
        Dim TempValues As New List(Of ClassDataModsEconomyModKeys)
        Dim EconomyBaseFile As ClassSCSSIIFile = MyLibs.SCS.GetSCSSIIFile(MyData.SCS.CurrentGame, "_Base_economy_data_sii")
        ' Each line of the game-specific key resource is read as fields: key name, friendly name,
        ' value-type text, decimal places and description.
        For Each Line In MyLibs.SourceFiles.GetLinesData(MyLibs.SourceFiles.GetResource(MyData.SCS.CurrentGame.ToString & "_Economy_Mod_Keys"))
            Dim TempValueType As ClassDataModsEconomyModKeys.EValueType = ClassDataModsEconomyModKeys.EValueType.Unknown
            ' Type text that can't be parsed leaves the type as Unknown instead of aborting the
            ' list.
            Try
                TempValueType = ClassDataModsEconomyModKeys.EValueTypeValueFromString(Line(2))
            Catch ex As Exception

            End Try
            Dim TempValue As New ClassDataModsEconomyModKeys With {.KeyName = Line(0),
                    .UserFriendlyName = Line(1),
                    .ValueType = TempValueType,
                    .DecimalPlaces = Line(3),
                    .Description = Line(4)}
            ' A key missing from the base file stays in the list with no value and an error
            ' description. For a key that exists, a saved user value wins over the base file
            ' value.
            If EconomyBaseFile.DoesKeywordExist(TempValue.KeyName) Then
                If MyData.Mods.Economy.Values.ContainsKey(TempValue.KeyName) Then
                    TempValue.Value = MyData.Mods.Economy.Values(TempValue.KeyName)
                Else
                    TempValue.Value = EconomyBaseFile.GetKeywordValue(TempValue.KeyName)
                End If
                ' The unknown-type error replaces the description only for keys that exist. A
                ' missing key reports the missing key instead.
                If TempValueType = ClassDataModsEconomyModKeys.EValueType.Unknown Then
                    TempValue.Description = "ERROR: Unknown value type: " & Line(2)
                End If
            Else
                TempValue.Description = "ERROR: Key Not found: " & TempValue.KeyName
            End If
            TempValues.Add(TempValue)
        Next
        Return TempValues
    End Function

    Public Sub StartPacking(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, Optional ByVal TempBasePath As String = "")
        Dim IsTest As Boolean = False
        MyLibs.UI.StartWorkingPanel(2, True, Nothing, True)
        If TempBasePath = "" Then
            TempBasePath = MyData.Mods.Economy.BasePath
        Else
            IsTest = True
        End If
        ' A freshly loaded economy object replaces the shared one, so packing works from what Load
        ' returns rather than from the object held before.
        Dim TempEconomy As New ClassDataModsEconomy
        TempEconomy.Load()
        MyData.Mods.Economy = TempEconomy
        MyData.Mods.Economy.GenerateBaseContent(TempModInfo, TempGame, TempBasePath)
        MyLibs.UI.IncreaseWorkProgressValue(1)
        ' Mod info files are written into the same folder after the economy content.
        TempModInfo.GenerateBaseFiles(TempBasePath)
        If Not IsTest Then
            If Not MyLibs.UI.WorkCanceled Then
                '----------------------------------------
                'Send to game
                TempModInfo.SendModToGame(TempBasePath, TempGame)
                MyLibs.UI.IncreaseWorkProgressValue(1)
            End If
            ' The folder is deleted only if it exists. If the delete fails, the error is shown and
            ' the following End terminates the application.
            If IO.Directory.Exists(TempBasePath) Then
                Try
                    MyLibs.Files.DeleteDirectoryAndItsContents(TempBasePath, False)
                Catch ex As Exception
                    MsgBox("Could not erase folder: " & TempBasePath & " please try to manually deleting it or rebooting the computer." & vbNewLine & "Error: " & ex.Message)
                    End
                End Try
            End If
        End If
        MyLibs.UI.EndWorkingPanel()
    End Sub

End Class
