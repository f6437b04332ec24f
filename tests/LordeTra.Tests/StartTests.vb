Public Class StartTests
    <Fact>
    Public Sub ProgramStartsOnTheGameChooser()
        EnsureStarted()
        Assert.True(OnUI(Function() Main.Visible))
        Assert.IsType(Of MyControlGameChooser)(Screen())
    End Sub

    <Fact>
    Public Sub ChoosingAGameOpensTheMainMenuWithEveryGroup()
        ChooseGame(ClassSCS.EGame.ATS)
        Assert.Equal(ClassSCS.EGame.ATS, OnUI(Function() MyData.SCS.CurrentGame))
        Assert.IsType(Of MyControlModTypeChooser)(Screen())
        Dim TempTypes = MenuButtons().Select(Function(TempButton) TempButton.MyModType).ToList
        Assert.Contains(ClassDataMods.EModType.Drivers, TempTypes)
        Assert.Contains(ClassDataMods.EModType.Console, TempTypes)
        Assert.Contains(ClassDataMods.EModType.SCSFileManager, TempTypes)
        Assert.Empty(TakeErrors())
    End Sub
End Class
