''' <summary>
''' Builds the table of cumulative XP needed for each driver level from the current game's economy
''' SII file, and looks up one level's XP in that table. GetEconomyDataXPLevels reads level_xp[0],
''' level_xp[1] and so on until an index is missing, and adds each value to a running total. Any
''' exception shows an error and returns only the levels collected before it. GetXPFromLevel
''' searches that list and returns -1 when the level is not found.
''' </summary>
Public Class ClassSCSEconomyDataXPLevels

#Region "Variables"

    Public Level As Integer = -1
    Public XP As Integer = -1

#End Region

#Region "Functions"

    Public Shared Function GetEconomyDataXPLevels() As List(Of ClassSCSEconomyDataXPLevels)
        Dim TempLevels As New List(Of ClassSCSEconomyDataXPLevels)
        Try
            Dim TempDictSIIFiles As New ClassSCSSIIFile
            TempDictSIIFiles = MyLibs.SCS.GetSCSSIIFile(MyData.SCS.CurrentGame, "_Base_economy_data_xp_sii")
            ' CSng throws if driver_xp_scale is missing or not numeric, and that ends the read
            ' before any level is added.
            Dim TempDriverXPScale As Single = CSng(TempDictSIIFiles.GetKeywordValue("driver_xp_scale"))
            Dim TempLastXP As Single = 0
            Dim TempLevelIndex As Integer = 0
            While TempDictSIIFiles.DoesKeywordExist("level_xp[" & TempLevelIndex.ToString & "]")
                Dim TempLevel As New ClassSCSEconomyDataXPLevels
                TempLevel.Level = TempLevelIndex
                ' For example, level_xp[0]=0, level_xp[1]=500 and level_xp[2]=700 give XP values
                ' of 0, 500 and 1200.
                TempLastXP += Val(TempDictSIIFiles.GetKeywordValue("level_xp[" & TempLevelIndex.ToString & "]"))
                TempLevel.XP = CInt(TempLastXP)
                TempLevels.Add(TempLevel)
                TempLevelIndex += 1
            End While
        Catch ex As Exception
            MyLibs.UI.ShowError("ClassSCSEconomyDataXPLevels: GetEconomyDataXPLevels: Error: " & ex.Message)
        End Try
        Return TempLevels
    End Function

    Public Shared Function GetXPFromLevel(TempXPLevels As List(Of ClassSCSEconomyDataXPLevels), TempLevelToFind As Integer) As Integer
        Dim TempFoundXP As Integer = -1
        For Each TempXPLevel As ClassSCSEconomyDataXPLevels In TempXPLevels
            ' The loop does not stop at a match, so if the list holds the same level twice, the
            ' last match wins.
            If TempXPLevel.Level = TempLevelToFind Then TempFoundXP = TempXPLevel.XP
        Next
        Return TempFoundXP
    End Function

#End Region

End Class
