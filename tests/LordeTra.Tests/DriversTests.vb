' Drives the Drivers mod job end to end through its screens and dialogs, then checks the library
' and mod bookkeeping directly through the managers. The helpers share one pattern: a click that
' opens a modal box is started with Later, the box is found with WaitForForm, it is worked through
' OnUI, and the click's task is then given 20 seconds to end, which it does once the box has
' closed. The long test builds a library and drivers, edits, removes and renames them, makes and
' packs a mod, and runs Initialise again to check what was kept. The two short tests call the
' managers and SaveLibraries or SaveMods themselves to check UIDs, folder renames and removals.
Imports System.IO.Compression
Imports System.Threading
Imports System.Threading.Tasks

Public Class DriversTests
    ''' <summary>
    ''' Runs an action that opens a modal form, lets TempUse work the form on the UI thread, then waits for the action.
    ''' </summary>
    Private Sub WithModal(TempAction As Action, TempPick As Func(Of Form, Boolean), TempUse As Action(Of Form))
        ' The action runs as a task because a modal form blocks its caller until it closes, so the
        ' test thread stays free to find and drive the form.
        Dim TempTask = Later(TempAction)
        Dim TempForm = WaitForForm(TempPick)
        OnUI(Sub() TempUse(TempForm))
        ' Wait returns False after 20 seconds instead of hanging, so a form left open fails the
        ' test here.
        Assert.True(TempTask.Wait(20000))
    End Sub

    ''' <summary>
    ''' Runs an action that shows message boxes, and clicks one button in each box in turn.
    ''' </summary>
    Private Sub Answer(TempAction As Action, ParamArray TempButtons() As String)
        Dim TempTask = Later(TempAction)
        For Each TempText In TempButtons
            ' A box matches on its form type name and on having a button with the wanted text.
            ' TempButtons must therefore follow the order in which the action shows its boxes:
            ' "Yes", "OK" answers a question and then the box that confirms it.
            Dim TempBox = WaitForForm(Function(TempForm) TempForm.GetType.Name = "MessageBoxForm" AndAlso TempForm.Controls.OfType(Of Button).Any(Function(TempButton) TempButton.Text = TempText))
            ' Clicking the button closes the box, and the action then goes on to its next box.
            OnUI(Sub() TempBox.Controls.OfType(Of Button).First(Function(TempButton) TempButton.Text = TempText).PerformClick())
        Next
        Assert.True(TempTask.Wait(20000))
    End Sub

    ''' <summary>
    ''' Clicks a "Load Image" button, picks the file in the open-file box, and accepts (or cancels) FPhotoEditor.
    ''' </summary>
    Private Sub LoadPhoto(TempButton As Button, TempFile As String, Optional TempAccept As Boolean = True)
        Dim TempTask = Later(Sub() TempButton.PerformClick())
        Dim TempBox = WaitForForm(Function(TempForm) TempForm.GetType.Name = "DialogForm")
        OnUI(Sub()
                 ' The file name field is taken to be the combo box that is still empty.
                 TempBox.Controls.OfType(Of ComboBox).First(Function(TempCombo) TempCombo.Text = "").Text = TempFile
                 TempBox.Controls.OfType(Of Button).First(Function(TempControl) TempControl.Text = "Open").PerformClick()
             End Sub)
        ' Once Open is clicked, the Load Image click goes on to show the photo editor. Accepting
        ' keeps the new photo, and cancelling leaves the photo that was there before.
        Dim TempEditor As FPhotoEditor = WaitForForm(Function(TempForm) TypeOf TempForm Is FPhotoEditor)
        OnUI(Sub() If TempAccept Then TempEditor.BOK.PerformClick() Else TempEditor.BCancel.PerformClick())
        Assert.True(TempTask.Wait(20000))
    End Sub

    ''' <summary>
    ''' Gives a name in DAddDriverLibrary or DAddDriverMod opened by the action.
    ''' </summary>
    Private Sub NameDialog(TempAction As Action, TempName As String)
        WithModal(TempAction, Function(TempForm) TypeOf TempForm Is DAddDriverLibrary OrElse TypeOf TempForm Is DAddDriverMod,
                  Sub(TempDialog)
                      ' Controls.Find with True also searches nested containers, so TName and
                      ' OK_Button may sit inside panels. Both dialog types must use these control
                      ' names.
                      TempDialog.Controls.Find("TName", True)(0).Text = TempName
                      CType(TempDialog.Controls.Find("OK_Button", True)(0), Button).PerformClick()
                  End Sub)
    End Sub

    ''' <summary>
    ''' Opens the driver editor with the action, names the driver and, given a file, loads its photo.
    ''' </summary>
    Private Sub EditDriver(TempAction As Action, TempName As String, TempFemale As Boolean, TempPhoto As String)
        Dim TempTask = Later(TempAction)
        Dim TempEditor As DDriverEditor = WaitForForm(Function(TempForm) TypeOf TempForm Is DDriverEditor)
        OnUI(Sub()
                 TempEditor.TNewDriverName.Text = TempName
                 TempEditor.RadioFemale.Checked = TempFemale
                 TempEditor.RadioMale.Checked = Not TempFemale
             End Sub)
        ' An empty TempPhoto leaves the driver's photo as it is, as in the edit that renames Bob
        ' to Bert.
        If TempPhoto <> "" Then LoadPhoto(TempEditor.BLoadPhoto, TempPhoto)
        OnUI(Sub() TempEditor.OK_Button.PerformClick())
        Assert.True(TempTask.Wait(20000))
    End Sub

    Private Sub ClickMenuButton(TempText As String)
        ' A menu button is found by its shown text, including the & mnemonic, for example "Drivers
        ' &Menu".
        OnUI(Sub() Main.PanelMenuButtons.Controls.OfType(Of MyControlMenuButton).First(Function(TempButton) TempButton.BMenuButton.Text = TempText).BMenuButton.PerformClick())
    End Sub

    <Fact>
    Public Sub DriversJobCreatesLibrariesAndModsAndPacksTheMod()
        ' The photo is written under Home so the open-file box can be given its full path.
        Dim TempPhoto As String = Path.Combine(Home, "driver photo.jpg")
        Using TempBitmap As New Bitmap(200, 150)
            Graphics.FromImage(TempBitmap).Clear(Color.Orange)
            TempBitmap.Save(TempPhoto, Imaging.ImageFormat.Jpeg)
        End Using
        Dim TempMenu As MyControlMenuModDrivers = OpenJob(ClassSCS.EGame.ETS2, ClassDataMods.EModType.Drivers)
        OnUI(Sub() TempMenu.BManageLibraries.PerformClick())
        Dim TempLibraries As MyControlModDriverLibrariesManager = Screen()
        NameDialog(Sub() TempLibraries.BAddLibrary.PerformClick(), "Lib A")
        For Each TempName In {"Anna", "Bob", "Carl"}
            ' TempName = "Anna" is True only for Anna, so she is the one female driver. All three
            ' drivers get the same orange 200 by 150 photo.
            EditDriver(Sub() TempLibraries.BCreateNewDriver.PerformClick(), TempName, TempName = "Anna", TempPhoto)
        Next
        ' A new photo whose editor is cancelled: Edit starts from the photo kept.
        Dim TempNewDriver = Later(Sub() TempLibraries.BCreateNewDriver.PerformClick())
        ' This editor stays open across both LoadPhoto calls. The first call accepts the 200 by
        ' 150 photo and the second cancels the 220 by 150 one.
        Dim TempDriverEditor As DDriverEditor = WaitForForm(Function(TempForm) TypeOf TempForm Is DDriverEditor)
        LoadPhoto(TempDriverEditor.BLoadPhoto, TempPhoto)
        Using TempBitmap As New Bitmap(220, 150)
            TempBitmap.Save(Path.Combine(Home, "other photo.png"))
        End Using
        LoadPhoto(TempDriverEditor.BLoadPhoto, Path.Combine(Home, "other photo.png"), False)
        ' Gone again, so later file boxes in HOME list what they did before.
        File.Delete(Path.Combine(Home, "other photo.png"))
        ' Edit Image reopens the photo editor on the source image the driver editor kept. Its size
        ' is read before Cancel closes the editor.
        Dim TempEdit = Later(Sub() TempDriverEditor.BEditImage.PerformClick())
        Dim TempPhotoEditor As FPhotoEditor = WaitForForm(Function(TempForm) TypeOf TempForm Is FPhotoEditor)
        Dim TempEdited As Size = OnUI(Function() TempPhotoEditor.SourceImage.MyImage.Size)
        OnUI(Sub() TempPhotoEditor.BCancel.PerformClick())
        Assert.True(TempEdit.Wait(20000))
        OnUI(Sub() TempDriverEditor.Cancel_Button.PerformClick())
        Assert.True(TempNewDriver.Wait(20000))
        ' 200 by 150 is the size of the accepted photo, not 220 by 150, so the cancelled load did
        ' not replace the kept image.
        Assert.Equal(New Size(200, 150), TempEdited)
        ' The cards are listed once, in creation order, so index 1 is Bob and index 2 is Carl. The
        ' reload check at the end confirms that Bob becomes Bert and Carl is removed.
        Dim TempCards = OnUI(Function() TempLibraries.FlowDrivers.Controls.OfType(Of MyControlDriverInLibrary).ToList)
        EditDriver(Sub() TempCards(1).BEdit.PerformClick(), "Bert", False, "")
        Answer(Sub() TempCards(2).BRemove.PerformClick(), "Yes")
        NameDialog(Sub() TempLibraries.BRenameLibrary.PerformClick(), "Lib B")
        ' A library shown again (here after Lib C is added and removed) hands each driver to one card only.
        NameDialog(Sub() TempLibraries.BAddLibrary.PerformClick(), "Lib C")
        Answer(Sub() TempLibraries.BRemoveLibrary.PerformClick(), "Yes")
        ' Reads the private delegate field behind the DriverDeleted event of Anna's driver by
        ' reflection. A single handler in its invocation list shows the library's cards subscribed
        ' only once after the library was shown again.
        Dim TempDeleted As [Delegate] = OnUI(Function() GetType(ClassDataModsDriversDriver).GetField("DriverDeletedEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(TempCards(0).MyDriver))
        Assert.Single(TempDeleted.GetInvocationList)
        Answer(Sub() TempLibraries.BSave.PerformClick(), "OK")
        ClickMenuButton("Drivers &Menu")
        TempMenu = Screen()
        ' A saved library that is gone: the first library is shown.
        OnUI(Sub()
                 ' Lib A no longer exists because it was renamed to Lib B. Opening the manager
                 ' with that stored selection must fall back to the first library.
                 MyData.Config.SetData("MyControlModDriverLibrariesManager.SelectedLibrary", "Lib A")
                 TempMenu.BManageLibraries.PerformClick()
             End Sub)
        TempLibraries = Screen()
        ' Two cards remain: Anna and Bert, after Carl's removal.
        Assert.Equal(2, OnUI(Function() TempLibraries.FlowDrivers.Controls.Count))
        ClickMenuButton("Drivers &Menu")
        TempMenu = Screen()
        OnUI(Sub() TempMenu.BManageDriverMods.PerformClick())
        Dim TempMods As MyControlModDriverDriversManager = Screen()
        ' Polls up to 100 times at 50 ms intervals, about 5 seconds, until the library list shows
        ' both drivers and the screen is enabled. The test continues even if that never happens.
        For TempTry As Integer = 1 To 100
            If OnUI(Function() TempMods.FlowLibraryDrivers.Controls.Count = 2 AndAlso TempMods.Enabled) Then Exit For
            Thread.Sleep(50)
        Next
        NameDialog(Sub() TempMods.BAdd.PerformClick(), "My Drivers")
        OnUI(Sub()
                 ' Going through -1 before 0 raises a selection change even when index 0 was
                 ' already selected, so the new mod is shown.
                 TempMods.ComboMods.SelectedIndex = -1
                 TempMods.ComboMods.SelectedIndex = 0
             End Sub)
        ' After the reselect there is still only one info wrapper, so showing a mod again does not
        ' stack mod-information panels.
        Assert.Single(OnUI(Function() TempMods.Controls.OfType(Of MyControlModInfoWrapper).ToList))
        OnUI(Sub()
                 TempMods.BAddAllFromLibraryToMod.PerformClick()
                 ' After Add All, the mod's list holds Anna then Bert. Dragging the second card
                 ' over the first puts Bert first, which name[0] in the pack and the reloaded
                 ' mod's order both check.
                 Dim TempFirst = TempMods.FlowDrivers.Controls(0), TempSecond = TempMods.FlowDrivers.Controls(1)
                 ' OnDragOver is protected, so it is invoked by reflection with a DataObject that
                 ' carries the dragged card.
                 GetType(Control).GetMethod("OnDragOver", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(TempFirst, {New DragEventArgs(New DataObject(TempSecond), 0, 0, 0, DragDropEffects.All, DragDropEffects.Move)})
                 Dim TempInfo = TempMods.Controls.OfType(Of MyControlModInfoWrapper).Last.Controls.OfType(Of MyControlModInformation).First
                 TempInfo.TDescription.Text = "Two drivers."
                 TempInfo.TVersion.Text = "2.5"
             End Sub)
        Assert.Equal("Drivers: 2 / 6", OnUI(Function() TempMods.LTotalDrivers.Text))
        Answer(Sub() TempMods.BSave.PerformClick(), "OK")
        ClickMenuButton("Drivers &Menu")
        TempMenu = Screen()
        OnUI(Sub() TempMenu.BPackMod.PerformClick())
        Dim TempPack As MyControlModDriverPackModSelector = Screen()
        ' The Languages resource holds one locale per line. CRLF is turned into CR before
        ' splitting, and each locale gets its own driver_names.sii in the archive.
        Dim TempLanguages = LordeTra.My.Resources.Languages.Replace(vbCrLf, vbCr).Split(vbCr)
        For Each TempMissing In {True, False}
            OnUI(Sub() TempPack.ChAddMissingDrivers.Checked = TempMissing)
            ' With missing drivers left out, packing first asks a question that is answered Yes,
            ' and then confirms with OK.
            If TempMissing Then Answer(Sub() TempPack.BPackMod.PerformClick(), "OK") Else Answer(Sub() TempPack.BPackMod.PerformClick(), "Yes", "OK")
            ' Both passes write the same mydrivers.zip, so the second pack replaces the first.
            Using TempArchive = ZipFile.OpenRead(MyData.SCS.ModFolder(ClassSCS.EGame.ETS2) & "mydrivers.zip")
                ' One .dds photo is expected per mod driver (0 and 1), besides the manifest,
                ' description and mod image.
                Dim TempExpected = TempLanguages.Select(Function(TempLanguage) "locale/" & TempLanguage & "/driver_names.sii").Concat({"material/ui/driver/0.dds", "material/ui/driver/1.dds", "manifest.sii", "Description.txt", "ModImage.jpg"})
                Assert.Equal(TempExpected.OrderBy(Function(TempName) TempName), TempArchive.Entries.Select(Function(TempEntry) TempEntry.FullName).OrderBy(Function(TempName) TempName))
                Dim TempNames As String = New StreamReader(TempArchive.GetEntry("locale/de_de/driver_names.sii").Open).ReadToEnd
                Assert.Contains("name[0]: ""Bert""", TempNames)
                ' Anna, the female driver, is written with a leading +, and Bert is written
                ' without one.
                Assert.Contains("name[1]: ""+Anna""", TempNames)
                ' name[5] for Frida is present exactly when missing drivers were added.
                Assert.Equal(TempMissing, TempNames.Contains("name[5]: ""+Frida"""))
                Assert.Contains("Two drivers.", New StreamReader(TempArchive.GetEntry("Description.txt").Open).ReadToEnd)
            End Using
        Next
        Assert.Empty(TakeErrors())
        ClickMenuButton("&Main Menu")
        ' Initialise runs again so the checks below read the drivers data as it stands after the
        ' saves.
        OnUI(Sub() MyData.Mods.Drivers.Initialise())
        Dim TempLibrary = MyData.Mods.Drivers.AllLibraries.Libraries.Single(Function(TempFound) TempFound.Name = "Lib B")
        Assert.Equal({"Anna Female", "Bert Male"}, TempLibrary.Drivers.Select(Function(TempDriver) TempDriver.Name & " " & TempDriver.Sex.ToString).OrderBy(Function(TempName) TempName))
        Dim TempMod = MyData.Mods.Drivers.AllMods.FindModByName("My Drivers")
        ' The order is Bert then Anna, as set by the drag, not the order in which the drivers were
        ' added.
        Assert.Equal({"Bert", "Anna"}, TempMod.Drivers.Select(Function(TempDriver) TempDriver.Name))
        Assert.Equal("2.5", TempMod.ModInfo.Version)
        ' The game's driver names as one repeated array key are all read.
        Dim TempNamesFile As New ClassSCSSIIFile
        ' Both entries use the same key name[] with no index, and both must be kept.
        TempNamesFile.LoadFromText("localization_db : .driver_names" & vbLf & "{" & vbLf & " name[]: ""Adam""" & vbLf & " name[]: ""+Berta""" & vbLf & "}", "")
        Assert.Equal({"Adam", "+Berta"}, TempNamesFile.GetKeywordsStartingWith("name[").Values)
    End Sub

    Private Function NewDriver(TempName As String) As ClassDataModsDriversDriver
        ' Each driver gets a blank 96 by 96 photo and is flagged Modified, so saving writes its
        ' .Png file.
        Return New ClassDataModsDriversDriver With {.Name = TempName, .Photo = New Bitmap(96, 96), .Modified = True}
    End Function

    Private Function FilesIn(TempFolder As String) As IEnumerable(Of String)
        ' Only bare file names are returned, sorted, so the checks do not depend on the order the
        ' file system lists them in.
        Return Directory.GetFiles(TempFolder).Select(Function(TempFile) Path.GetFileName(TempFile)).OrderBy(Function(TempName) TempName)
    End Function

    <Fact>
    Public Sub LibraryGivesFreeUIDsAndSavesRenamesAndRemovals()
        Dim TempManager = MyCode.Main.Mods.Drivers.LibrariesManager
        Dim TempLibrary As New ClassDataModsDriversLibrary With {.Folder = "Rules A"}
        Dim TempDrivers = {"One", "Two", "Three", "Four"}.Select(AddressOf NewDriver).ToList
        OnUI(Sub()
                 TempManager.AddLibrary(TempLibrary)
                 ' Only One, Two and Three are added before the first save. Four is added after
                 ' Two is removed, so it has to take a fresh UID.
                 For Each TempDriver In TempDrivers.Take(3)
                     TempDriver.Library = TempLibrary
                     TempManager.AddDriver(TempDriver, TempLibrary)
                 Next
                 MyData.Mods.Drivers.SaveLibraries()
                 TempManager.RemoveDriver(TempDrivers(1), TempLibrary)
                 TempDrivers(3).Library = TempLibrary
                 TempManager.AddDriver(TempDrivers(3), TempLibrary)
                 ' Modified is set again so the save rewrites the file under the new name, for
                 ' example "-UID.One.Png" becomes "-UID.Uno.Png".
                 TempDrivers(0).Name = "Uno"
                 TempDrivers(0).Modified = True
                 ' Two renames between saves: only the last one, Rules C, gives the folder, and
                 ' Rules A is gone afterwards.
                 TempLibrary.Name = "Rules B"
                 TempLibrary.Name = "Rules C"
                 MyData.Mods.Drivers.SaveLibraries()
             End Sub)
        Dim TempFirst As Integer = TempDrivers(0).UID
        ' A removed driver's UID stays taken until Save, then it is the first free one again.
        Assert.Equal({TempFirst + 1, TempFirst + 2, TempFirst + 3}, TempDrivers.Skip(1).Select(Function(TempDriver) TempDriver.UID))
        ' After the save, Two's UID TempFirst + 1 is free again, so it is the next UID handed out.
        ' If TempFirst is 1000, this returns 1001 while Four keeps 1003.
        Assert.Equal(TempFirst + 1, OnUI(Function() MyData.Mods.Drivers.GetNewDriverUID))
        Assert.False(Directory.Exists(MyData.Mods.Drivers.AllLibraries.Path & "Rules A"))
        ' TempLibrary.Path now points at the renamed folder. Two's file is gone, and every other
        ' driver is saved as -UID.Name.Png, for example "-1000.Uno.Png".
        Assert.Equal({$"-{TempFirst}.Uno.Png", $"-{TempFirst + 2}.Three.Png", $"-{TempFirst + 3}.Four.Png"}.OrderBy(Function(TempName) TempName), FilesIn(TempLibrary.Path))
        OnUI(Sub()
                 TempManager.RemoveLibrary(TempLibrary)
                 MyData.Mods.Drivers.SaveLibraries()
             End Sub)
        ' Removing the library and saving deletes its folder from disk.
        Assert.False(Directory.Exists(TempLibrary.Path))
        Assert.Empty(TakeErrors())
    End Sub

    <Fact>
    Public Sub ModSavesRenamesReordersAndRemovals()
        ' Only UIDs are set on these drivers, because the mod stores its drivers by UID.
        Dim TempDrivers = {901, 902}.Select(Function(TempUID) New ClassDataModsDriversDriver With {.UID = TempUID}).ToList
        Dim TempMod As New ClassDataModsDriversMod With {.Folder = "Rules 1"}
        Dim TempManager = MyCode.Main.Mods.Drivers.DriversManager
        OnUI(Sub()
                 TempMod.Load()
                 TempManager.AddMod(TempMod)
                 TempManager.AddDriverToMod(TempDrivers(0), TempMod)
                 TempManager.AddDriverToMod(TempDrivers(1), TempMod)
                 MyData.Mods.Drivers.SaveMods()
                 TempMod.Name = "Rules 2"
                 ' ReorderDrivers is given the mod's complete new order, here 902 before 901.
                 TempManager.ReorderDrivers({TempDrivers(1), TempDrivers(0)}.ToList, TempMod)
                 MyData.Mods.Drivers.SaveMods()
             End Sub)
        Dim TempModsPath As String = MyData.Mods.Drivers.AllMods.Path
        Assert.False(Directory.Exists(TempModsPath & "Rules 1"))
        ' UIDs.txt holds one UID per line in the mod's order, inside the folder named after the
        ' mod's current name.
        Assert.Equal({"902", "901"}, File.ReadAllLines(TempModsPath & "Rules 2\UIDs.txt"))
        OnUI(Sub()
                 TempManager.RemoveMod(TempMod)
                 MyData.Mods.Drivers.SaveMods()
             End Sub)
        ' Removing the mod and saving deletes its folder.
        Assert.False(Directory.Exists(TempModsPath & "Rules 2"))
        Assert.Empty(TakeErrors())
    End Sub
End Class
