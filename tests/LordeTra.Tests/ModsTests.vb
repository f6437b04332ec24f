' Each test opens a Mods job with OpenJob, fills its controls on the UI thread, and runs Save or
' Pack Mod as a task while AnswerBoxes closes every message box it shows and collects their texts.
' The collected texts show which boxes appeared and in what order. ModZip reads the packed archive
' back as a map from entry name to bytes, which is checked as UTF-8 text or loaded as an image.
' Private fields of the message box form are read by reflection to learn its buttons and text.
' Every test ends by requiring TakeErrors to be empty.
Imports System.IO.Compression
Imports System.Reflection
Imports System.Threading.Tasks

''' <summary>
''' The Mods jobs New Profile Money + XP, Economy and U.I., with the mod information and Edit Source they share: each
''' driven from the screen's buttons to the mod zip in the data folder's mod\.
''' </summary>
Public Class ModsTests
    ''' <summary>
    ''' Flags for reaching private instance fields and methods of WinForms classes and of the
    ''' application's own forms.
    ''' </summary>
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' Answers a message box (Yes to a question) and returns its text.
    ''' </summary>
    Private Function Answer(TempBox As Form) As String
        Return OnUI(Function()
                        ' A YesNo box gets Yes and any other box gets OK. Setting DialogResult on
                        ' a modal form closes it, which lets the waiting action continue.
                        TempBox.DialogResult = If(TempBox.GetType.GetField("msgbox_buttons", Hidden).GetValue(TempBox) = MessageBoxButtons.YesNo, DialogResult.Yes, DialogResult.OK)
                        Return TempBox.GetType.GetField("msgbox_text", Hidden).GetValue(TempBox)
                    End Function)
    End Function

    ''' <summary>
    ''' Answers every message box shown until the action has ended; returns their texts.
    ''' </summary>
    Private Function AnswerBoxes(TempDone As Task) As List(Of String)
        Dim TempTexts As New List(Of String)
        Do
            ' A box that has already been answered keeps a DialogResult other than None until it
            ' closes. The filter stops such a box from being answered and recorded a second time.
            For Each TempBox In OnUI(Function() Application.OpenForms.Cast(Of Form).Where(Function(TempForm) TempForm.GetType.Name = "MessageBoxForm" AndAlso TempForm.DialogResult = DialogResult.None).ToList)
                TempTexts.Add(Answer(TempBox))
            Next
        Loop Until TempDone.Wait(50)
        Return TempTexts
    End Function

    Private Function AnswerBoxes(TempAction As Action) As List(Of String)
        ' Starts the action as a task and answers its boxes until that task ends.
        Return AnswerBoxes(Later(TempAction))
    End Function

    Private Function ModInfo(TempScreen As Control) As MyControlModInformation
        ' The mod information control is the first child of the screen's first info wrapper.
        Return OnUI(Function() TempScreen.Controls.OfType(Of MyControlModInfoWrapper).First.Controls(0))
    End Function

    ''' <summary>
    ''' The entries of the packed mod in the game's data folder mod\, by name.
    ''' </summary>
    Private Function ModZip(TempGame As ClassSCS.EGame, TempName As String) As Dictionary(Of String, Byte())
        Using TempZip = ZipFile.OpenRead((OnUI(Function() MyData.SCS.ModFolder(TempGame)) & TempName & ".zip").Replace("\", "/"))
            ' Each entry is read whole into memory so the archive can be closed before the checks.
            Return TempZip.Entries.ToDictionary(Function(TempEntry) TempEntry.FullName, Function(TempEntry) New BinaryReader(TempEntry.Open).ReadBytes(TempEntry.Length))
        End Using
    End Function

    Private Function AsText(TempBytes As Byte()) As String
        Return System.Text.Encoding.UTF8.GetString(TempBytes)
    End Function

    <Fact>
    Public Sub NewProfilePacksTheLevelsXPAndTheMoney()
        Dim TempScreen As MyControlNewProfileModMain = OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.NewProfileMoneyXP)
        ' "lots" is not a number. The assert after the save shows that saving turns it into "0".
        OnUI(Sub() TempScreen.TMoney.Text = "lots")
        Assert.Equal({"Saved."}, AnswerBoxes(Sub() TempScreen.BSave.PerformClick()))
        Assert.Equal("0", OnUI(Function() TempScreen.TMoney.Text))
        OnUI(Sub()
                 ModInfo(TempScreen).TName.Text = "Money Mod"
                 TempScreen.TMoney.Text = "5000000"
                 ' Index 4 shows as "5 (4000 XP)", so the levels in the list start at 1.
                 TempScreen.ComboLevels.SelectedIndex = 4
             End Sub)
        Assert.Equal("5 (4000 XP)", OnUI(Function() TempScreen.ComboLevels.Text))
        Assert.Equal({"Mod is now ready to activate in ETS2."}, AnswerBoxes(Sub() TempScreen.BPackMod.PerformClick()))
        ' The mod named "Money Mod" is packed as moneymod.zip.
        Dim TempZip = ModZip(ClassSCS.EGame.ETS2, "moneymod")
        Assert.Equal({"Description.txt", "ModImage.jpg", "def/economy_data.sii", "def/initial_save/normal/game.sii", "manifest.sii"}, TempZip.Keys.OrderBy(Function(TempKey) TempKey, StringComparer.Ordinal))
        For Each TempKey In {"exp_park_bonus", "exp_park_bonus_medium", "exp_park_bonus_hard", "exp_park_double_bonus", "exp_park_double_bonus_medium", "exp_park_double_bonus_hard"}
            ' Each of the six parking bonus keys gets the level's 4000 XP. The leading CRLF and
            ' the trailing # require a whole key line with a comment after the value.
            Assert.Contains(vbCrLf & TempKey & ": 4000 #", AsText(TempZip("def/economy_data.sii")))
        Next
        ' The whole file is compared exactly. The changed line keeps the game's old line as a
        ' comment after "# ---- Original Line:".
        Assert.Equal("SiiNunit" & vbCrLf & "{" & vbCrLf & "bank : _nameless.bank" & vbCrLf & "{" & vbCrLf & "money_account: 5000000 # ---- Original Line: " & vbTab & "money_account: 0" & vbCrLf & "}" & vbCrLf & "}" & vbCrLf & vbCrLf, AsText(TempZip("def/initial_save/normal/game.sii")))
        Assert.Contains("display_name: ""Money Mod""", AsText(TempZip("manifest.sii")))
        Assert.Empty(TakeErrors())
    End Sub

    <Fact>
    Public Sub EconomyShowsTheGameValuesAndPacksTheChangedOnes()
        Dim TempScreen As MyControlEconomyMod = OpenJob(ClassSCS.EGame.ATS, ClassDataMods.EModType.Economy)
        ' The lambda reads the editors again on each call, so it shows the values after a restore.
        Dim TempValues = Function() OnUI(Function() TempScreen.FlowData.Controls.OfType(Of MyControlSiiFileKeyItemEditor).Select(Function(TempEditor) TempEditor.Key & "=" & TempEditor.Value).ToList)
        Assert.Equal({"fuel_price=1.50", "loan_interest_rate=0.05"}, TempValues())
        OnUI(Sub()
                 ModInfo(TempScreen).TName.Text = "Economy Mod"
                 Dim TempEditors = TempScreen.FlowData.Controls.OfType(Of MyControlSiiFileKeyItemEditor).ToList
                 ' Fuel price uses a number editor that takes text. Loan interest uses a percent
                 ' editor, so 12 is written as 0.12.
                 CType(TempEditors(0).PanelControlValue.Controls(0), MyControlSiiFileKeyItemNumber).TNumber.Text = "2.75"
                 CType(TempEditors(1).PanelControlValue.Controls(0), MyControlSiiFileKeyItemPercent).NumPercent.Value = 12
             End Sub)
        Assert.Equal({"Saved."}, AnswerBoxes(Sub() TempScreen.BSave.PerformClick()))
        Assert.Equal({"Mod is now ready to activate in ATS."}, AnswerBoxes(Sub() TempScreen.BPackMod.PerformClick()))
        Dim TempSii As String = AsText(ModZip(ClassSCS.EGame.ATS, "economymod")("def/economy_data.sii"))
        Assert.Contains(vbCrLf & "fuel_price: 2.75 #", TempSii)
        Assert.Contains(vbCrLf & "loan_interest_rate: 0.12 #", TempSii)
        ' Restore asks a question, which AnswerBoxes answers Yes, and the editors then show the
        ' game values again.
        Assert.Equal({"Reset all the values to the default values?"}, AnswerBoxes(Sub() TempScreen.BRestoreDefaultValues.PerformClick()))
        Assert.Equal({"fuel_price=1.50", "loan_interest_rate=0.05"}, TempValues())
        Assert.Empty(TakeErrors())
    End Sub

    <Fact>
    Public Sub UIPacksTheMovedAdviserAndTheMapColours()
        Dim TempMenu As MyControlUIMenu = OpenJob(ClassSCS.EGame.ATS, ClassDataMods.EModType.UI)
        OnUI(Sub() TempMenu.BRouteAdvisor.PerformClick())
        Dim TempAdviser As MyControlUIRouteAdviser = Screen()
        OnUI(Sub()
                 Dim TempPicture = TempAdviser.PicCabView
                 ' A press at the centre of the cab picture, then a move and a release 50 pixels
                 ' right and down, drags the adviser.
                 For Each TempMove In {"OnMouseDown", "OnMouseMove", "OnMouseUp"}
                     Dim TempOffset As Integer = If(TempMove = "OnMouseDown", 0, 50)
                     GetType(Control).GetMethod(TempMove, Hidden).Invoke(TempPicture, {New MouseEventArgs(MouseButtons.Left, 1, TempPicture.Width \ 2 + TempOffset, TempPicture.Height \ 2 + TempOffset, 0)})
                 Next
             End Sub)
        Assert.Equal({"Saved."}, AnswerBoxes(Sub() TempAdviser.BSave.PerformClick()))
        ' The location MyData keeps after the save must match the location the screen shows.
        Dim TempPlace As Point = OnUI(Function() MyData.Mods.UI.RouteAdviserAbsoluteLocation)
        Assert.Equal("Game location: " & TempPlace.ToString, OnUI(Function() TempAdviser.LAbsolute.Text))
        ' The first menu button on the panel leads back one screen.
        Dim TempBack = Sub() OnUI(Sub() CType(Main.PanelMenuButtons.Controls(0), MyControlMenuButton).BMenuButton.PerformClick())
        TempBack()
        OnUI(Sub() CType(Screen(), MyControlUIMenu).BAdviserMap.PerformClick())
        Dim TempMap As MyControlUIRouteAdviserMap = Screen()
        OnUI(Sub()
                 Dim TempPickers = TempMap.PanelColorPickers.Controls.OfType(Of MyControlColorPicker).ToList
                 ' Colours are typed as ARGB hex text, and the same text is expected in
                 ' map_data.sii.
                 TempPickers(0).TColorValue.Text = "0xFF112233"
                 TempPickers(1).TColorValue.Text = "0xFF445566"
             End Sub)
        Assert.Equal({"Saved."}, AnswerBoxes(Sub() TempMap.BSave.PerformClick()))
        TempBack()
        OnUI(Sub() CType(Screen(), MyControlUIMenu).BPackMod.PerformClick())
        Dim TempPack As MyControlUIPack = Screen()
        OnUI(Sub() ModInfo(TempPack).TName.Text = "UI Mod")
        ' Both parts are ticked for packing after both were saved.
        Assert.True(OnUI(Function() TempPack.ChIncludeRouteAdviserLocation.Checked And TempPack.ChIncludeRouteAdviserMap.Checked))
        AnswerBoxes(Sub() TempPack.BPackMod.PerformClick())
        Dim TempZip = ModZip(ClassSCS.EGame.ATS, "uimod")
        Dim TempAdviserSii As String = AsText(TempZip("ui/adviser.sii"))
        For Each TempBlock In {"_nameless._.advisor.standard {", "_nameless._.advisor.uk {"}
            ' The text from each block's header onward is checked, so each block must contain the
            ' moved coordinates.
            Dim TempLines As String = TempAdviserSii.Substring(TempAdviserSii.IndexOf(TempBlock))
            Assert.Contains(vbCrLf & "coords_l: " & TempPlace.X & " #", TempLines)
            Assert.Contains(vbCrLf & "area_r: " & (TempPlace.X + 386) & " #", TempLines)
            ' The other edges follow from the saved point. For example, X = 100 gives area_r 486,
            ' and coords_t is Y + 461.
            Assert.Contains(vbCrLf & "coords_t: " & (TempPlace.Y + 461) & " #", TempLines)
        Next
        Assert.Contains(vbCrLf & "navigation_color: 0xFF112233 #", AsText(TempZip("def/map_data.sii")))
        Assert.Contains(vbCrLf & "navigation_arrow_color: 0xFF445566 #", AsText(TempZip("def/map_data.sii")))
        ' With the location unticked, ui/adviser.sii drops out of the pack. Because uimod.zip
        ' already exists, packing first asks whether to replace it.
        OnUI(Sub() TempPack.ChIncludeRouteAdviserLocation.Checked = False)
        Assert.Equal({"A mod with this name already exists, do you want to replace it?", "Mod is now ready to activate in ATS."}, AnswerBoxes(Sub() TempPack.BPackMod.PerformClick()))
        Assert.Equal({"Description.txt", "ModImage.jpg", "def/map_data.sii", "manifest.sii"}, ModZip(ClassSCS.EGame.ATS, "uimod").Keys.OrderBy(Function(TempKey) TempKey, StringComparer.Ordinal))
        ' Back on the U.I. menu, its Mods Menu button is still there and returns to the main menu.
        TempBack()
        ' The U.I. menu shows its own back button first, then the main menu button.
        Assert.Equal({"&Mods Menu", "&Main Menu"}, OnUI(Function() Main.PanelMenuButtons.Controls.OfType(Of MyControlMenuButton).Select(Function(TempButton) TempButton.BMenuButton.Text).ToArray))
        TempBack()
        Assert.IsType(Of MyControlModTypeChooser)(Screen())
        Assert.Empty(TakeErrors())
    End Sub

    <Fact>
    Public Sub ModInformationIsKeptAndPackedWithTheEditedImage()
        Dim TempScreen As MyControlNewProfileModMain = OpenJob(ClassSCS.EGame.ATS, ClassDataMods.EModType.NewProfileMoneyXP)
        Dim TempInfo = ModInfo(TempScreen)
        Dim TempFile As String = Path.Combine(Home, "photo.png")
        ' 552 by 324 is twice the 276 by 162 mod image that is checked later.
        Using TempBitmap As New Bitmap(552, 324)
            Graphics.FromImage(TempBitmap).Clear(Color.Red)
            TempBitmap.Save(TempFile)
        End Using
        Dim TempLoad = Later(Sub() TempInfo.BLoadPhoto.PerformClick())
        Dim TempFileDialog As Form = WaitForForm(Function(TempForm) TempForm.GetType.Name = "DialogForm")
        OnUI(Sub()
                 ' The file name field is found as the combo box with DropDown style.
                 TempFileDialog.Controls.OfType(Of ComboBox).First(Function(TempCombo) TempCombo.DropDownStyle = ComboBoxStyle.DropDown).Text = TempFile
                 TempFileDialog.Controls.OfType(Of Button).First(Function(TempButton) TempButton.Text = "Open").PerformClick()
             End Sub)
        Dim TempEditor As FPhotoEditor = WaitForForm(Function(TempForm) TypeOf TempForm Is FPhotoEditor)
        ' Two ticks of the crop animation and of the picture box: the frame the box no longer shows is disposed.
        Dim TempFrames As New List(Of Image)
        OnUI(Sub()
                 For Each TempTick In {1, 2}
                     ' The crop animation and the timer tick are private and are run twice by hand
                     ' instead of waiting for the timer.
                     GetType(ClassCroppedImage).GetMethod("ShowAnimatedCrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(TempEditor.SourceImage, Nothing)
                     GetType(FPhotoEditor).GetMethod("TimerCrop_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(TempEditor, {Nothing, EventArgs.Empty})
                     TempFrames.Add(TempEditor.PicOriginal.Image)
                 Next
             End Sub)
        ' Reading Width of a disposed Bitmap throws ArgumentException, which shows the first frame
        ' was disposed.
        Assert.Throws(Of ArgumentException)(Function() TempFrames(0).Width)
        OnUI(Sub() TempEditor.BOK.PerformClick())
        ' After OK, the Load Photo click ends. Any message box it shows is answered.
        AnswerBoxes(TempLoad)
        ' A new picture whose editor is cancelled: Edit starts from the picture kept.
        Using TempBitmap As New Bitmap(560, 324)
            TempBitmap.Save(Path.Combine(Home, "other.png"))
        End Using
        TempLoad = Later(Sub() TempInfo.BLoadPhoto.PerformClick())
        TempFileDialog = WaitForForm(Function(TempForm) TempForm.GetType.Name = "DialogForm")
        OnUI(Sub()
                 TempFileDialog.Controls.OfType(Of ComboBox).First(Function(TempCombo) TempCombo.DropDownStyle = ComboBoxStyle.DropDown).Text = Path.Combine(Home, "other.png")
                 TempFileDialog.Controls.OfType(Of Button).First(Function(TempButton) TempButton.Text = "Open").PerformClick()
             End Sub)
        TempEditor = WaitForForm(Function(TempForm) TypeOf TempForm Is FPhotoEditor)
        OnUI(Sub() TempEditor.BCancel.PerformClick())
        AnswerBoxes(TempLoad)
        File.Delete(Path.Combine(Home, "other.png"))
        TempLoad = Later(Sub() TempInfo.BEditImage.PerformClick())
        TempEditor = WaitForForm(Function(TempForm) TypeOf TempForm Is FPhotoEditor)
        Dim TempEdited As Size = OnUI(Function() TempEditor.SourceImage.MyImage.Size)
        OnUI(Sub() TempEditor.BCancel.PerformClick())
        AnswerBoxes(TempLoad)
        ' 552 by 324 shows that the cancelled 560 by 324 picture did not replace the kept one.
        Assert.Equal(New Size(552, 324), TempEdited)
        OnUI(Sub()
                 TempInfo.TName.Text = "Photo Mod"
                 TempInfo.TAuthor.Text = "Tester"
                 TempInfo.TVersion.Text = "3.1"
                 TempInfo.TDescription.Text = "A picture."
             End Sub)
        Assert.Equal({"Saved."}, AnswerBoxes(Sub() TempScreen.BSave.PerformClick()))
        ' Opening the job again reads back the saved mod information.
        TempScreen = OpenJob(ClassSCS.EGame.ATS, ClassDataMods.EModType.NewProfileMoneyXP)
        TempInfo = ModInfo(TempScreen)
        Assert.Equal({"Photo Mod", "Tester", "3.1", "A picture."}, OnUI(Function() {TempInfo.TName.Text, TempInfo.TAuthor.Text, TempInfo.TVersion.Text, TempInfo.TDescription.Text}))
        Assert.Equal(New Size(276, 162), OnUI(Function() TempInfo.PicMod.Image.Size))
        AnswerBoxes(Sub() TempScreen.BPackMod.PerformClick())
        Dim TempZip = ModZip(ClassSCS.EGame.ATS, "photomod")
        Dim TempManifest As String = AsText(TempZip("manifest.sii"))
        For Each TempLine In {"mod_package : .package_name {", "package_version: ""3.1""", "display_name: ""Photo Mod""", "author: ""Tester""", "icon: ""ModImage.jpg""", "description_file: ""Description.txt"""}
            Assert.Contains(TempLine, TempManifest)
        Next
        Assert.StartsWith("A picture." & vbCrLf & vbCrLf & "This mod is compatible with ATS", AsText(TempZip("Description.txt")))
        Using TempImage As New Bitmap(New MemoryStream(TempZip("ModImage.jpg")))
            Assert.Equal(New Size(276, 162), TempImage.Size)
            ' JPEG changes pixel values slightly, so the centre pixel only has to stay clearly
            ' red.
            Assert.True(TempImage.GetPixel(138, 81).R > 200 And TempImage.GetPixel(138, 81).G < 60)
        End Using
        Assert.Empty(TakeErrors())
    End Sub

    <Fact>
    Public Sub EditSourceOverridesTheBundledFileUntilRestored()
        Dim TempScreen As MyControlEconomyMod = OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.Economy)
        Dim TempNames = Function() OnUI(Function() TempScreen.FlowData.Controls.OfType(Of MyControlSiiFileKeyItemEditor).Select(Function(TempItem) TempItem.LName.Text).ToList)
        Dim TempClick = Later(Sub() TempScreen.BEditSourceFiles.PerformClick())
        Dim TempEditor As FSourceFileEditor = WaitForForm(Function(TempForm) TypeOf TempForm Is FSourceFileEditor)
        ' The Economy screen opens its own key list as the chosen source file.
        Assert.Equal("ETS2_Economy_Mod_Keys", OnUI(Function() TempEditor.ComboSourceFiles.Text))
        ' Save stays disabled until the text is changed.
        Assert.False(OnUI(Function() TempEditor.BSave.Enabled))
        ' The source text separates a key's shown name with pipes. Renaming Fuel Price there
        ' changes the label on the Economy screen.
        OnUI(Sub() TempEditor.TSourceFileData.Text = TempEditor.TSourceFileData.Text.Replace("|Fuel Price|", "|Diesel Price|"))
        Assert.Equal({"Saved."}, AnswerBoxes(Sub() TempEditor.BSave.PerformClick()))
        ' The edited copy is saved under the source files path in Mods, next to the bundled file
        ' rather than over it.
        Dim TempCopy As String = OnUI(Function() MyLibs.SourceFiles.Path) & "Mods\ETS2_Economy_Mod_Keys.txt"
        Assert.True(File.Exists(TempCopy))
        OnUI(Sub() TempEditor.Close())
        AnswerBoxes(TempClick)
        Assert.Equal({"Diesel Price", "Loan Interest Rate"}, TempNames())
        TempClick = Later(Sub() TempScreen.BEditSourceFiles.PerformClick())
        ' With an edited copy present, opening the editor first shows a message box that names the
        ' file.
        Assert.Contains("ETS2_Economy_Mod_Keys", Answer(WaitForForm(Function(TempForm) TempForm.GetType.Name = "MessageBoxForm")))
        TempEditor = WaitForForm(Function(TempForm) TypeOf TempForm Is FSourceFileEditor)
        OnUI(Sub() TempEditor.BRestoreOriginalFile.PerformClick())
        ' Restore deletes the edited copy and shows the bundled text again.
        Assert.False(File.Exists(TempCopy))
        Assert.Contains("|Fuel Price|", OnUI(Function() TempEditor.TSourceFileData.Text))
        OnUI(Sub() TempEditor.Close())
        AnswerBoxes(TempClick)
        ' Once the editor is closed, the screen shows the bundled label names again.
        Assert.Equal({"Fuel Price", "Loan Interest Rate"}, TempNames())
        Assert.Empty(TakeErrors())
    End Sub
End Class
