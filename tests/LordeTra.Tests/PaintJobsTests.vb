' Drives the Company Logo and A.I. Trailers screens of the running program and checks what they
' save and pack. Each test opens a job with OpenJob and presses buttons with Click, which starts
' the click through Later and lets the given answer handle the boxes that click opens. Modal
' dialogs are opened with OpenDialog and closed with CloseDialog before the next step, because
' CloseDialog waits for the opening action to finish. After saving and packing, each test reads
' the mod zip from the game's mod folder and checks entry names, definition texts and texture
' header fields. The helpers write pictures whose pixels follow SourceColor, and they use
' reflection to reach private fields of Windows Forms dialogs to type file names and press their
' buttons.
Imports System.IO.Compression
Imports System.Reflection

''' <summary>
''' Company Logo and A.I. Trailers Paint Jobs, driven from their screens as a user does.
''' </summary>
Public Class PaintJobsTests

    <Fact>
    Public Sub CompanyLogoIsEditedSavedAndPacked()
        ' OpenJob chooses ETS2 from the game chooser and then clicks this job's button, so the
        ' test starts from the main menu whatever screen an earlier test left open.
        Dim TempScreen As MyControlCompanyLogo = OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.MyCompanyLogo)
        ' The photo editor opens inside the Load click's handler, so it must be answered and
        ' closed within this answer; Click waits until that handler ends.
        Click(TempScreen.BLoadPhoto, Sub()
                                         ChooseFile(NewImage(1000, 600))
                                         ' The action passed to OpenDialog does nothing, because
                                         ' the Load click has already opened the editor;
                                         ' OpenDialog only waits until the editor is visible.
                                         Dim TempEditor As FPhotoEditor = OpenDialog(Of FPhotoEditor)(Sub() Exit Sub)
                                         OnUI(Sub()
                                                  TempEditor.NumCrop.Value = 50
                                                  TempEditor.NumBrightness.Value = 20
                                                  TempEditor.NumContrast.Value = 10
                                                  TempEditor.NumGamma.Value = 1.5D
                                                  TempEditor.NumSaturation.Value = 0.3D
                                                  TempEditor.BOK.PerformClick()
                                              End Sub)
                                     End Sub)
        Dim TempMetallic As DMetallicPaintJob = OpenDialog(Of DMetallicPaintJob)(Sub() TempScreen.BAdvancedMetallic.PerformClick())
        Click(TempMetallic.BLoadFlake, Sub() ChooseFile(NewImage(128, 128)))
        OnUI(Sub()
                 ' The colour is set on the second picker in the dialog's panel, in the panel's
                 ' control order.
                 CType(TempMetallic.PanelColorPickers.Controls(1), MyControlColorPicker).PickedColor = Color.FromArgb(255, 10, 20, 30)
                 TempMetallic.NumFlakeScale.Value = 60
                 TempMetallic.NumFlipStrength.Value = -1
             End Sub)
        CloseDialog(TempMetallic.OK_Button)
        OnUI(Sub()
                 CType(TempScreen.PanelColorPickers.Controls(0), MyControlColorPicker).PickedColor = Color.FromArgb(255, 255, 0, 0)
                 TempScreen.TPrice.Text = "2500"
                 TempScreen.TUnlockLevel.Text = "7"
                 TempScreen.ComboScale.SelectedIndex = 0
                 TempScreen.ChMetallicPaint.Checked = True
                 TempScreen.ChCreateAITrailers.Checked = True
                 TempScreen.ComboOwnedTrailerLocation.SelectedItem = "Side"
                 TempScreen.ChOwnedTrailerMetallic.Checked = True
                 FindControl(Of MyControlModInformation)(TempScreen).TName.Text = "Logo Test"
             End Sub)
        ' Click returns the message box text that AnswerBox read before closing it with OK.
        Assert.Equal("Saved.", Click(TempScreen.BSave, Function() AnswerBox(DialogResult.OK)))
        ' Saving writes the logo, its original and the flake picture under the mod's folder.
        For Each TempFile In {"Company Logo.png", "Company Logo Original.png", "Metallic\Metallic.png"}
            Assert.True(File.Exists(MyData.Mods.CompanyLogo.Path & TempFile), TempFile)
        Next
        ' Packing is checked only by the start of its message, then TakeErrors confirms that no
        ' errors were listed in FErrors during the whole flow.
        Assert.StartsWith("Mod is now ready", Click(TempScreen.BPackMod, Function() AnswerBox(DialogResult.OK)))
        Assert.Empty(TakeErrors())

        ' The bitmap is copied on the UI thread, so the test reads pixels from its own copy
        ' instead of the image the control is displaying.
        Dim TempLogo As Bitmap = OnUI(Function() New Bitmap(TempScreen.PicLogo.Image))
        ' The 1000x600 picture with crop 50 comes out at the minimum logo size that
        ' CompanyLogoRefusesATooSmallImage reports.
        Assert.Equal(New Size(900, 517), TempLogo.Size)
        ' SourceColor(501, 0) is (245, 0, 128), because 501 Mod 256 is 245. A differing pixel
        ' shows that the brightness, contrast, gamma and saturation settings changed the colours.
        Assert.NotEqual(SourceColor(501, 0), TempLogo.GetPixel(475, 0))
        ' The zip name is the mod name "Logo Test" in lower case with the space removed.
        Using TempZip As ZipArchive = ZipFile.OpenRead(MyData.SCS.ModFolder(ClassSCS.EGame.ETS2) & "logotest.zip")
            ' Backslashes are turned into slashes so the expected names match however the packer
            ' wrote its paths.
            Dim TempNames As List(Of String) = TempZip.Entries.Select(Function(TempEntry) TempEntry.FullName.Replace("\", "/")).ToList
            For Each TempName In {"def/vehicle/truck/scania.r_2016/paint_job/logotest.sii", "vehicle/truck/upgrade/paintjob/logotest/logotest_scania_r_2016.tobj",
                                  "vehicle/truck/upgrade/paintjob/logotest/logotest_scania_r_2016.dds", "material/ui/accessory/logotest.mat", "material/ui/accessory/logotest.tobj",
                                  "material/ui/accessory/logotest.dds", "material/ui/player_logo/logo_7.dds", "material/custom/flake_noise_for_bem_logotest.dds",
                                  "def/vehicle/trailer/scs_box/company_paint_job/logotest.sii", "vehicle/trailer_eu/company/logotest.dds",
                                  "def/vehicle/trailer_owned/scs.box/paint_job/logotest.sii", "vehicle/trailer_owned/upgrade/paintjob/scs_box/logotest/logotest.dds", "manifest.sii"}
                Assert.Contains(TempName, TempNames)
            Next
            ' The truck definition is found by the end of its path, so the search does not depend
            ' on how its folder separators were written.
            Dim TempDef As String = New StreamReader(TempZip.Entries.First(Function(TempEntry) TempEntry.FullName.EndsWith("scania.r_2016/paint_job/logotest.sii")).Open).ReadToEnd
            Assert.Contains("price: 2500", TempDef)
            Assert.Contains("unlock: 7", TempDef)
            ' The red picker's channels 255, 0, 0 are written as fractions of 255, which gives
            ' (1,0,0).
            Assert.Contains("base_color: (1,0,0)", TempDef)
            Assert.Contains("metallic: true", TempDef)
            Assert.Contains("flake_uvscale: 60", TempDef)
            Assert.Contains("metallic: true", New StreamReader(TempZip.GetEntry("def/vehicle/trailer_owned/scs.box/paint_job/logotest.sii").Open).ReadToEnd)
            ' The low texture resolution gives a 1024 wide truck texture.
            Assert.Equal(1024, BitConverter.ToInt32(New BinaryReader(TempZip.GetEntry("vehicle/truck/upgrade/paintjob/logotest/logotest_scania_r_2016.dds").Open).ReadBytes(20), 16))
        End Using
    End Sub

    <Fact>
    Public Sub CompanyLogoKeepsTheFlakeOfACancelledRemovalAndTheLevelOfAnEmptyBox()
        ' This test works on the same company logo data that the first test saved, so it relies on
        ' the tests running in order.
        Dim TempScreen As MyControlCompanyLogo = OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.MyCompanyLogo)
        Click(TempScreen.BLoadPhoto, Sub()
                                         ChooseFile(NewImage(1000, 600))
                                         Dim TempEditor As FPhotoEditor = OpenDialog(Of FPhotoEditor)(Sub() Exit Sub)
                                         OnUI(Sub() TempEditor.BOK.PerformClick())
                                     End Sub)
        Dim TempMetallic As DMetallicPaintJob = OpenDialog(Of DMetallicPaintJob)(Sub() TempScreen.BAdvancedMetallic.PerformClick())
        Click(TempMetallic.BLoadFlake, Sub() ChooseFile(NewImage(128, 128)))
        CloseDialog(TempMetallic.OK_Button)
        ' A new picture whose editor is cancelled: Edit starts from the picture kept.
        Assert.Equal(New Size(1000, 600), SizeEditedAfterACancelledLoad(TempScreen.BLoadPhoto, TempScreen.BEditImage, NewImage(1000, 640)))
        TempMetallic = OpenDialog(Of DMetallicPaintJob)(Sub() TempScreen.BAdvancedMetallic.PerformClick())
        OnUI(Sub() TempMetallic.BRemoveFlake.PerformClick())
        CloseDialog(TempMetallic.Cancel_Button)
        Dim TempLevel As Integer = OnUI(Function() MyData.Mods.CompanyLogo.UnlockLevel)
        OnUI(Sub()
                 ' A price typed with a thousands separator is expected in the definition as 3500.
                 TempScreen.TPrice.Text = "3,500"
                 TempScreen.TUnlockLevel.Text = ""
                 TempScreen.ChMetallicPaint.Checked = True
                 FindControl(Of MyControlModInformation)(TempScreen).TName.Text = "Logo Kept"
             End Sub)
        Assert.Equal("Saved.", Click(TempScreen.BSave, Function() AnswerBox(DialogResult.OK)))
        Assert.StartsWith("Mod is now ready", Click(TempScreen.BPackMod, Function() AnswerBox(DialogResult.OK)))
        Assert.Empty(TakeErrors())
        Using TempZip As ZipArchive = ZipFile.OpenRead(MyData.SCS.ModFolder(ClassSCS.EGame.ETS2) & "logokept.zip")
            Assert.NotNull(TempZip.GetEntry("material/custom/flake_noise_for_bem_logokept.dds"))
            Dim TempDef As String = New StreamReader(TempZip.Entries.First(Function(TempEntry) TempEntry.FullName.EndsWith("scania.r_2016/paint_job/logokept.sii")).Open).ReadToEnd
            Assert.Contains("price: 3500", TempDef)
            Assert.Contains("unlock: " & TempLevel, TempDef)
        End Using
    End Sub

    <Fact>
    Public Sub CompanyLogoRefusesATooSmallImage()
        Dim TempScreen As MyControlCompanyLogo = OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.MyCompanyLogo)
        ' The picture is one pixel shorter than the 517 minimum, so the refusal message box comes
        ' up inside the Load click and its text is returned.
        Assert.Equal("The image must be at least 900x517 pixels.", Click(TempScreen.BLoadPhoto, Function()
                                                                                                     ChooseFile(NewImage(1000, 516))
                                                                                                     Return AnswerBox(DialogResult.OK)
                                                                                                 End Function))
        ' After the refusal no photo editor may be left open.
        Assert.Empty(OnUI(Function() Application.OpenForms.OfType(Of FPhotoEditor).ToList))
    End Sub

    <Fact>
    Public Sub AITrailersAreEditedSavedReloadedAndPacked()
        Dim TempScreen As MyControlAITrailersPaintJobs = OpenJob(ClassSCS.EGame.ATS, ClassDataMods.EModType.AITrailersPaintJobs)
        Dim TempItems As List(Of MyControlAITrailerPaintJobItem) = AddTrailers(TempScreen, "Alpha", "Beta")
        ' This Answer is the class's own overload: it waits for a plain Form (the name box) and
        ' types into it with Type.
        Click(TempItems(0).BRename, Sub() Answer("Form", Sub(TempForm) Type(TempForm, "Red Box")))
        ' The copy is renamed before it is removed.
        OnUI(Sub() TempItems(1).BDuplicate.PerformClick())
        Dim TempCopy As MyControlAITrailerPaintJobItem = OnUI(Function() TempScreen.FlowTrailers.Controls.OfType(Of MyControlAITrailerPaintJobItem).Last)
        ' The copy's name is "1 Beta", the original's name with a prefix.
        Assert.Equal("1 Beta", OnUI(Function() TempCopy.MyTrailer.Name))
        Click(TempCopy.BRename, Sub() Answer("Form", Sub(TempForm) Type(TempForm, "Gone")))
        Click(TempCopy.BRemove, Function() AnswerBox(DialogResult.Yes))
        ' Load cancelled at the file box before any editor was opened.
        Dim TempFirst As MyControlAITrailerPaintJobItemLocation = OnUI(Function() TempItems(0).FlowLocations.Controls.OfType(Of MyControlAITrailerPaintJobItemLocation).First)
        ' The file dialog is a DialogForm whose private "owner" field holds the FileDialog; its
        ' private cancel button closes it without choosing a file.
        Click(TempFirst.BLoadPhoto, Sub() Answer("DialogForm", Sub(TempForm) CType(Field(Field(TempForm, TempForm.GetType, "owner"), GetType(FileDialog), "cancelButton"), Button).PerformClick()))
        For Each TempLocation In OnUI(Function() TempItems(0).FlowLocations.Controls.OfType(Of MyControlAITrailerPaintJobItemLocation).ToList)
            ' Each location gets a picture of exactly the size that GetImageSize reports for it,
            ' so the editor can be accepted unchanged.
            Dim TempSize As Size = OnUI(Function() TempItems(0).MyTrailer.GetImageSize(TempLocation.MyTrailerLocation))
            Click(TempLocation.BLoadPhoto, Sub()
                                               ChooseFile(NewImage(TempSize.Width, TempSize.Height))
                                               Dim TempEditor As FPhotoEditor = OpenDialog(Of FPhotoEditor)(Sub() Exit Sub)
                                               OnUI(Sub() TempEditor.BOK.PerformClick())
                                           End Sub)
        Next
        Dim TempFirstSize As Size = OnUI(Function() TempItems(0).MyTrailer.GetImageSize(TempFirst.MyTrailerLocation))
        ' The picture is 8 pixels wider than the location needs. If Edit opened the cancelled
        ' picture, the size would differ from the kept one.
        Assert.Equal(TempFirstSize, SizeEditedAfterACancelledLoad(TempFirst.BLoadPhoto, TempFirst.BEditImage, NewImage(TempFirstSize.Width + 8, TempFirstSize.Height)))
        ' Click takes only a Button, so the colour swatch's protected OnClick is called by
        ' reflection. It runs through Later because it opens a modal colour dialog that would
        ' otherwise block the UI thread.
        Dim TempPickColor = Later(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(FindControl(Of MyControlColorPickerSmall)(TempItems(0)).PicColor, {EventArgs.Empty}))
        Answer("DialogForm", Sub(TempForm)
                                 ' The colour is set on the ColorDialog object behind the form,
                                 ' and setting the form's DialogResult closes it as if OK were
                                 ' pressed.
                                 CType(Field(TempForm, TempForm.GetType, "owner"), ColorDialog).Color = Color.FromArgb(255, 0, 128, 0)
                                 TempForm.DialogResult = DialogResult.OK
                             End Sub)
        Assert.True(TempPickColor.Wait(60000))
        OnUI(Sub()
                 TempItems(0).ComboResolution.SelectedIndex = 1
                 TempItems(0).ComboTextureType.SelectedItem = "Mirror"
             End Sub)
        Dim TempMaps As DMappingTypeViewer = OpenDialog(Of DMappingTypeViewer)(Sub() TempItems(0).BViewMaps.PerformClick())
        ' The mapping viewer is expected to show eight maps.
        Assert.Equal(8, OnUI(Function() TempMaps.FlowMaps.Controls.Count))
        CloseDialog(TempMaps.OK_Button)
        Dim TempReplaces As DAITrailersPaintJobsChooseReplaces = OpenDialog(Of DAITrailersPaintJobsChooseReplaces)(Sub() TempItems(0).BReplaces.PerformClick())
        ' The dialog fills its lists after it shows.
        WaitUntil(Function() TempReplaces.ListAvailableBaseTrailers.Items.Count > 0)
        Assert.Equal({"standin_freight", "standin_logistics"}, OnUI(Function() TempReplaces.ListAvailableBaseTrailers.Items.Cast(Of String).ToArray))
        OnUI(Sub()
                 TempReplaces.ListAvailableBaseTrailers.SelectedItem = "standin_logistics"
                 TempReplaces.BAddToReplaces.PerformClick()
             End Sub)
        CloseDialog(TempReplaces.OK_Button)
        ' The preview is only opened and closed. Closing it through Close ends the modal call,
        ' although LastAction is not waited for here.
        Dim TempPreview As FSCSBaseItemViewer = OpenDialog(Of FSCSBaseItemViewer)(Sub() TempItems(0).BPreview.PerformClick())
        OnUI(Sub()
                 TempPreview.Close()
                 FindControl(Of MyControlModInformation)(TempScreen).TName.Text = "Trailers Test"
             End Sub)
        Assert.Equal("Saved.", Click(TempScreen.BSave, Function() AnswerBox(DialogResult.OK)))

        ' Loading again replaces the in-memory trailers with what was saved, so the assertions
        ' below check the saved data and not the screen's state.
        OnUI(Sub() MyData.Mods.AITrailersPaintJob.Load())
        Dim TempTrailers As IEnumerable(Of ClassDataAITrailerPaintJob) = MyData.Mods.AITrailersPaintJob.Trailers.Values
        Assert.Equal({"Beta", "Red Box"}, TempTrailers.Select(Function(TempTrailer) TempTrailer.Name).OrderBy(Function(TempName) TempName).ToArray)
        Dim TempRed As ClassDataAITrailerPaintJob = TempTrailers.First(Function(TempTrailer) TempTrailer.Name = "Red Box")
        Assert.Equal(Color.FromArgb(255, 0, 128, 0).ToArgb, TempRed.TrailerColor.ToArgb)
        Assert.Equal(2, TempRed.ResolutionFactor)
        Assert.Equal("Mirror", TempRed.UVMappingType)
        Assert.Equal({"standin_logistics"}, TempRed.Replaces)
        Assert.Equal(New Size(512, 256), TempRed.LocationData("Side").EditedImage.Size)

        ' The screen is opened again so the pack starts from the reloaded data.
        TempScreen = OpenJob(ClassSCS.EGame.ATS, ClassDataMods.EModType.AITrailersPaintJobs)
        Assert.StartsWith("Mod is now ready", Click(TempScreen.BPackMod, Function() AnswerBox(DialogResult.OK)))
        Assert.Empty(TakeErrors())
        Using TempZip As ZipArchive = ZipFile.OpenRead(MyData.SCS.ModFolder(ClassSCS.EGame.ATS) & "trailerstest.zip")
            Dim TempNames As List(Of String) = TempZip.Entries.Select(Function(TempEntry) TempEntry.FullName.Replace("\", "/")).ToList
            For Each TempName In {"def/vehicle/trailer/scs_box/company_paint_job/redbox.sii", "def/vehicle/trailer/scs_box/company_paint_job/standin_logistics.sii",
                                  "vehicle/trailer/company/redbox.tobj", "vehicle/trailer/company/redbox.dds", "def/vehicle/trailer/scs_box/company_paint_job/beta.sii"}
                Assert.Contains(TempName, TempNames)
            Next
            ' The definition for the replaced base trailer must point at the new trailer's texture
            ' object.
            Assert.Contains("/vehicle/trailer/company/redbox.tobj", New StreamReader(TempZip.GetEntry("def/vehicle/trailer/scs_box/company_paint_job/standin_logistics.sii").Open).ReadToEnd)
            ' The tobj's U and V addressing (Mirror is 4), and the HD texture's width.
            Assert.Equal(New Byte() {4, 4}, New BinaryReader(TempZip.GetEntry("vehicle/trailer/company/redbox.tobj").Open).ReadBytes(32).Skip(30))
            Assert.Equal(2048, BitConverter.ToInt32(New BinaryReader(TempZip.GetEntry("vehicle/trailer/company/redbox.dds").Open).ReadBytes(20), 16))
        End Using
    End Sub

#Region "Helpers"
    ''' <summary>
    ''' A picture file whose pixel (x, y) is SourceColor(x, y).
    ''' </summary>
    Private Shared Function NewImage(TempWidth As Integer, TempHeight As Integer) As String
        ' The file is named after its size in HOME, so a second picture of the same size
        ' overwrites the first.
        Dim TempFile As String = Path.Combine(Home, TempWidth & "x" & TempHeight & ".png")
        Using TempBitmap As New Bitmap(TempWidth, TempHeight)
            ' Every pixel is set from SourceColor, so a test can predict any source pixel from its
            ' coordinates alone.
            For TempX As Integer = 0 To TempWidth - 1
                For TempY As Integer = 0 To TempHeight - 1
                    TempBitmap.SetPixel(TempX, TempY, SourceColor(TempX, TempY))
                Next
            Next
            TempBitmap.Save(TempFile)
        End Using
        Return TempFile
    End Function

    ''' <summary>
    ''' Loads TempFile and cancels the photo editor, then clicks Edit and cancels again; returns the size of the picture
    ''' that Edit's editor starts from.
    ''' </summary>
    Private Shared Function SizeEditedAfterACancelledLoad(TempLoad As Button, TempEdit As Button, TempFile As String) As Size
        Click(TempLoad, Sub()
                            ' The chosen picture opens the editor, and Cancel must leave the
                            ' earlier picture in place.
                            ChooseFile(TempFile)
                            Dim TempEditor As FPhotoEditor = OpenDialog(Of FPhotoEditor)(Sub() Exit Sub)
                            OnUI(Sub() TempEditor.BCancel.PerformClick())
                        End Sub)
        ' Gone again, so later file boxes in HOME list what they did before.
        File.Delete(TempFile)
        Dim TempSize As Size
        Click(TempEdit, Sub()
                            Dim TempEditor As FPhotoEditor = OpenDialog(Of FPhotoEditor)(Sub() Exit Sub)
                            ' The size is read while the editor is open, because after Cancel the
                            ' form is gone.
                            TempSize = OnUI(Function() TempEditor.SourceImage.MyImage.Size)
                            OnUI(Sub() TempEditor.BCancel.PerformClick())
                        End Sub)
        Return TempSize
    End Function

    Private Shared Function SourceColor(TempX As Integer, TempY As Integer) As Color
        ' Red and green wrap every 256 pixels; for example x = 300 gives red 44. Blue stays at
        ' 128.
        Return Color.FromArgb(255, TempX Mod 256, TempY Mod 256, 128)
    End Function

    Private Shared Function FindControl(Of T As Control)(TempParent As Control) As T
        ' The search is depth-first in control order, so the first match found is returned. If
        ' nothing matches, the result is Nothing.
        For Each TempControl As Control In TempParent.Controls
            Dim TempFound As T = If(TypeOf TempControl Is T, CType(TempControl, T), FindControl(Of T)(TempControl))
            If TempFound IsNot Nothing Then Return TempFound
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A private field of the Windows Forms classes (declared in TempType).
    ''' </summary>
    Private Shared Function Field(TempObject As Object, TempType As Type, TempName As String) As Object
        ' GetField does not return private fields of base classes, so TempType must be the class
        ' that declares the field; that is why callers pass GetType(FileDialog) and not the
        ' dialog's own type.
        Return TempType.GetField(TempName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(TempObject)
    End Function

    ''' <summary>
    ''' Waits for a visible form of the Windows Forms class named TempTypeName (a message box, input box, file or colour
    ''' dialog), answers it on the UI thread and waits until it closes.
    ''' </summary>
    Private Shared Sub Answer(TempTypeName As String, TempAnswer As Action(Of Form))
        ' The form is found by its runtime type name only, and only once it is visible.
        Dim TempForm As Form = WaitForForm(Function(TempOpen) TempOpen.GetType.Name = TempTypeName)
        OnUI(Sub() TempAnswer(TempForm))
        ' Waiting for the form to close keeps the next step from finding the same box again.
        WaitUntil(Function() Not Application.OpenForms.Cast(Of Form).Contains(TempForm))
    End Sub

    ''' <summary>
    ''' Types the file's name in the file dialog that shows and clicks Open.
    ''' </summary>
    Private Shared Sub ChooseFile(TempFile As String)
        Answer("DialogForm", Sub(TempForm)
                                 Dim TempDialog As Object = Field(TempForm, TempForm.GetType, "owner")
                                 ' The file path is typed into the dialog's name box, as a user
                                 ' would type it, before Open is pressed.
                                 CType(Field(TempDialog, GetType(FileDialog), "fileNameComboBox"), ComboBox).Text = TempFile
                                 CType(Field(TempDialog, GetType(FileDialog), "openSaveButton"), Button).PerformClick()
                             End Sub)
    End Sub

    ''' <summary>
    ''' Types the text in an input box and clicks OK.
    ''' </summary>
    Private Shared Sub Type(TempForm As Form, TempText As String)
        ' The first text box on the form receives the text. Setting DialogResult closes the modal
        ' box with OK.
        TempForm.Controls.OfType(Of TextBox).First.Text = TempText
        TempForm.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Clicks "Add Trailer" once a name, answering the name box; returns the items shown.
    ''' </summary>
    Private Shared Function AddTrailers(TempScreen As MyControlAITrailersPaintJobs, ParamArray TempNames As String()) As List(Of MyControlAITrailerPaintJobItem)
        For Each TempName In TempNames
            ' Click waits for each Add handler to end, so trailers are added one at a time in the
            ' order given.
            Click(TempScreen.BAddTrailer, Sub() Answer("Form", Sub(TempForm) Type(TempForm, TempName)))
        Next
        ' Items come back in the flow panel's order, which is the order in which they were added.
        Return OnUI(Function() TempScreen.FlowTrailers.Controls.OfType(Of MyControlAITrailerPaintJobItem).ToList)
    End Function
#End Region

End Class
