''' <summary>
''' A user control for editing which drivers belong to a driver mod: a library's drivers are listed
''' in FlowLibraryDrivers and the selected mod's drivers in FlowDrivers. Changing either combo box
''' rebuilds its panel. Events from the per-driver controls come back through the *_EventHandler
''' subs into DriverAddToMod, DriverRemovedFromMod and DragAndDropped. Each of these updates the
''' data through the drivers manager and then patches the mod panel in place instead of rebuilding
''' it. CurrentMod and CurrentLibrary are the shared selection, and VerifyButtons must run after any
''' change to either panel. Load only starts TimerFirstShow, whose one tick fills the combo boxes.
''' </summary>
Public Class MyControlModDriverDriversManager
    ''' <summary>
    ''' Nothing while no mod is selected; ShowDriversCount, DragAndDropped and the add/remove
    ''' handlers dereference it, so callers check it first.
    ''' </summary>
    Private CurrentMod As ClassDataModsDriversMod = Nothing
    Private CurrentLibrary As ClassDataModsDriversLibrary = Nothing
    Private MyEditor As FPhotoEditor = Nothing
    ''' <summary>
    ''' Rebuilt by ShowModInfo each time the selected mod changes, then hosted inside
    ''' CurrentWrapper.
    ''' </summary>
    Private ModInfoControl As MyControlModInformation = Nothing
    ''' <summary>
    ''' Disposed and replaced on every mod change; ShowDrivers repositions it after the driver list
    ''' is laid out.
    ''' </summary>
    Private CurrentWrapper As MyControlModInfoWrapper = Nothing

    ''' <summary>
    ''' The three handlers only forward events raised by the per-driver controls; they are attached
    ''' in ShowDriversInLibrary, ShowDrivers and DriverAddToMod.
    ''' </summary>
    Private Sub DriverAddToMod_EventHandler(ByRef TempDriver As ClassDataModsDriversDriver)
        Me.DriverAddToMod(TempDriver)
    End Sub

    Private Sub DriverRemovedFromMod_EventHandler(ByRef TempDriver As ClassDataModsDriversDriver)
        Me.DriverRemovedFromMod(TempDriver)
    End Sub

    Private Sub DraggedAndDropped_EventHandler()
        Me.DragAndDropped()
    End Sub

    ''' <summary>
    ''' Mod-level buttons depend only on whether any mod exists. Library entries are then disabled
    ''' when their driver is already shown in the mod panel, costing library count times mod count
    ''' comparisons.
    ''' </summary>
    Private Sub VerifyButtons()
        If MyData.Mods.Drivers.AllMods.Mods.Count = 0 Then
            ComboMods.Enabled = False
            BRename.Enabled = False
            BRemove.Enabled = False
            GroupDrivers.Enabled = False
        Else
            ComboMods.Enabled = True
            BRename.Enabled = True
            BRemove.Enabled = True
            GroupDrivers.Enabled = True
        End If

        If CurrentMod IsNot Nothing Then
            For Each TempControl As MyControlDriverInLibraryOrMod In Me.FlowLibraryDrivers.Controls
                TempControl.BAddToMod.Enabled = True

                Dim Exist As Boolean = False
                For Each TempControl2 As MyControlDriverInLibraryOrMod In Me.FlowDrivers.Controls
                    ' Is compares object references, so a library entry matches only the very same
                    ' driver instance held by the mod.
                    If TempControl2.MyDriver Is TempControl.MyDriver Then
                        Exist = True
                    End If
                Next

                If Exist Then
                    TempControl.Enabled = False
                Else
                    TempControl.Enabled = True
                End If
            Next
        Else
            ' Without a mod only the add buttons are turned off; each entry's own Enabled state is
            ' left as it was.
            For Each TempControl As MyControlDriverInLibraryOrMod In Me.FlowLibraryDrivers.Controls
                TempControl.BAddToMod.Enabled = False
            Next
        End If
    End Sub

    Private Sub ShowDriversCount()
        ' Example: a mod with 12 drivers and an original count of 10 shows "Drivers: 12 / 10".
        ' Needs CurrentMod to be non-null.
        LTotalDrivers.Text = "Drivers: " & CurrentMod.Drivers.Count.ToString & " / " & ClassSCSLocaleDriverSii.GetOriginalDriversCount.ToString
        LOverMax.Visible = If(CurrentMod.Drivers.Count > MyData.SCS.MaxDrivers(ClassSCS.EGame.NotSet), True, False)
    End Sub

    Private Sub ShowMods()
        ComboMods.Items.Clear()

        For Each TempMod In MyData.Mods.Drivers.AllMods.Mods
            ComboMods.Items.Add(TempMod.Name)
        Next

        If ComboMods.Items.Count > 0 Then
            ' The saved index falls back to 0 when it is past the end, e.g. a saved 5 with only 3
            ' mods. Setting SelectedIndex raises ComboMods_SelectedIndexChanged, which loads that
            ' mod.
            Dim SelectedModIndex As Integer = CInt(MyData.Config.GetData("MyControlModDriverDriversManager.SelectedMod", "0"))
            If SelectedModIndex > ComboMods.Items.Count - 1 Then
                SelectedModIndex = 0
            End If

            ComboMods.SelectedIndex = SelectedModIndex
        End If
    End Sub

    Private Sub ShowLibraries()
        ComboLibraries.Items.Clear()

        For Each TempLibrary In MyData.Mods.Drivers.AllLibraries.Libraries
            ComboLibraries.Items.Add(TempLibrary.Name)
        Next

        If ComboLibraries.Items.Count > 0 Then
            ' Raises ComboLibraries_SelectedIndexChanged, which fills the library panel.
            ComboLibraries.SelectedIndex = 0
        End If
    End Sub

    Private Sub ShowDriversInLibrary()
        ' The progress total equals the driver count because each added control advances it by
        ' exactly one. Disabling the control blocks user input while DoEvents lets the UI repaint
        ' mid-loop.
        MyLibs.UI.StartWorkingPanel(CurrentLibrary.Drivers.Count, False, Nothing, True)
        Me.Enabled = False
        Me.Refresh()

        FlowLibraryDrivers.Controls.Clear()
        Dim TempControls As List(Of MyControlDriverInLibraryOrMod) = MyControlDriverInLibraryOrMod.GetControlsFromDrivers(CurrentLibrary.Drivers, MyControlDriverInLibraryOrMod.EControlType.DriverInLibrary, False)

        Dim TempControlCount As Integer = 1
        For Each TempControl As MyControlDriverInLibraryOrMod In TempControls
            Application.DoEvents()
            AddHandler TempControl.DriverAddToMod, AddressOf Me.DriverAddToMod_EventHandler

            FlowLibraryDrivers.Controls.Add(TempControl)
            Application.DoEvents()

            TempControlCount = TempControlCount + 1
            MyLibs.UI.IncreaseWorkProgressValue(1)
        Next

        ' Runs after the fill so entries already in the current mod come up disabled.
        VerifyButtons()
        Me.Enabled = True
        MyLibs.UI.EndWorkingPanel()
    End Sub

    Private Sub ShowDrivers()
        ' With no mod the progress total is 0 and the panel is only cleared, so the previous mod's
        ' drivers do not linger.
        MyLibs.UI.StartWorkingPanel(If(CurrentMod IsNot Nothing, CurrentMod.Drivers.Count, 0), False, Nothing, True)
        Me.Enabled = False
        Me.Refresh()

        FlowDrivers.Controls.Clear()

        If CurrentMod IsNot Nothing Then
            Dim TempControls As List(Of MyControlDriverInLibraryOrMod) = MyControlDriverInLibraryOrMod.GetControlsFromDrivers(CurrentMod.Drivers, MyControlDriverInLibraryOrMod.EControlType.DriverInMod, True)
            Dim TempControlCount As Integer = 1

            For Each TempControl In TempControls
                AddHandler TempControl.DriverRemoveFromMod, AddressOf Me.DriverRemovedFromMod_EventHandler
                AddHandler TempControl.DragAndDropped, AddressOf Me.DraggedAndDropped_EventHandler

                ' A failure to add one control is reported and the loop goes on with the next
                ' driver; progress still advances for it.
                Try
                    FlowDrivers.Controls.Add(TempControl)
                Catch ex As Exception
                    MyLibs.UI.ShowError("Error creating control for driver " & TempControl.MyDriver.Name & vbNewLine &
                                        "Filename: " & TempControl.MyDriver.FileName & vbNewLine & vbNewLine &
                                        "I have literally no idea how this error could occur but it seems to do." & vbNewLine & vbNewLine &
                                        "Try restarting the program and hope for the best!")
                End Try

                TempControlCount = TempControlCount + 1
                MyLibs.UI.IncreaseWorkProgressValue(1)
            Next
        End If

        VerifyButtons()
        ' Guarded because ShowDriversCount dereferences CurrentMod.
        If CurrentMod IsNot Nothing Then ShowDriversCount()

        Me.Enabled = True
        MyLibs.UI.EndWorkingPanel()
        Application.DoEvents()

        ' Done after EndWorkingPanel and DoEvents so the wrapper is placed against the form width
        ' after layout; it needs ParentForm to be set.
        If CurrentWrapper IsNot Nothing Then
            CurrentWrapper.SetPosition(Me.ParentForm.Width - 25)
        End If
    End Sub

    ''' <summary>
    ''' Appends a single control at the end of the mod panel rather than rebuilding it. The handlers
    ''' match the ones ShowDrivers attaches, so the new entry can be removed and dragged like the
    ''' others.
    ''' </summary>
    Private Sub DriverAddToMod(ByRef TempDriver As ClassDataModsDriversDriver)
        If CurrentMod IsNot Nothing Then
            MyCode.Main.Mods.Drivers.DriversManager.AddDriverToMod(TempDriver, CurrentMod)

            Dim TempControl = New MyControlDriverInLibraryOrMod(MyControlDriverInLibraryOrMod.EControlType.DriverInMod, True) With {
                .MyDriver = TempDriver
            }
            AddHandler TempControl.DriverRemoveFromMod, AddressOf Me.DriverRemovedFromMod_EventHandler
            AddHandler TempControl.DragAndDropped, AddressOf Me.DraggedAndDropped_EventHandler

            FlowDrivers.Controls.Add(TempControl)
            VerifyButtons()
            ShowDriversCount()
        Else
            ' Reached when the add event fires with no mod selected, e.g. from a library entry
            ' before any mod exists.
            MyLibs.UI.ShowError("MyControlModDriverDriversManager:DriverAddedToMod Error: No CurrentMod")
        End If
    End Sub

    ''' <summary>
    ''' The index is taken before removal so the view can scroll to whatever now sits there.
    ''' Example: removing index 4 of 5 leaves 4 controls, so the index clamps to 3. An index of 0,
    ''' or -1 for an emptied list, scrolls nothing.
    ''' </summary>
    Private Sub DriverRemovedFromMod(ByRef TempDriver As ClassDataModsDriversDriver)
        MyLibs.General.SetWaitCursor()

        MyCode.Main.Mods.Drivers.DriversManager.RemoveDriverFromMod(TempDriver, CurrentMod)

        Dim IndexRemoved = FindModControlIndex(TempDriver)
        RemoveDriverFromFlowControl(TempDriver)

        VerifyButtons()
        ShowDriversCount()

        If IndexRemoved > FlowDrivers.Controls.Count - 1 Then IndexRemoved = FlowDrivers.Controls.Count - 1
        If IndexRemoved > 0 Then
            FlowDrivers.ScrollControlIntoView(FlowDrivers.Controls.Item(IndexRemoved))
        End If

        MyLibs.General.SetDefaultCursor()
    End Sub

    ''' <summary>
    ''' Walks backwards so RemoveAt does not shift entries not yet visited; every control showing
    ''' this driver is removed.
    ''' </summary>
    Private Sub RemoveDriverFromFlowControl(ByRef TempDriver As ClassDataModsDriversDriver)
        For index = Me.FlowDrivers.Controls.Count - 1 To 0 Step -1
            If DirectCast(Me.FlowDrivers.Controls.Item(index), MyControlDriverInLibraryOrMod).MyDriver Is TempDriver Then
                Me.FlowDrivers.Controls.RemoveAt(index)
            End If
        Next
    End Sub

    ''' <summary>
    ''' After a drag, the panel's visual order is taken as the new order, and the whole list is
    ''' passed to ReorderDrivers.
    ''' </summary>
    Private Sub DragAndDropped()
        Dim TempDrivers As New List(Of ClassDataModsDriversDriver)
        For Each TempControl As MyControlDriverInLibraryOrMod In Me.FlowDrivers.Controls
            TempDrivers.Add(TempControl.MyDriver)
        Next

        MyCode.Main.Mods.Drivers.DriversManager.ReorderDrivers(TempDrivers, CurrentMod)
    End Sub

    Private Sub ShowModInfo()
        ' The previous mod's panel goes before the selected mod's is added.
        If CurrentWrapper IsNot Nothing Then CurrentWrapper.Dispose()
        CurrentWrapper = Nothing
        If CurrentMod IsNot Nothing Then
            ModInfoControl = New MyControlModInformation(CurrentMod.ModInfo, MyData.Mods.Drivers.Path & "Mods\" & CurrentMod.Folder & "\Original Image\") With {
                .Dock = DockStyle.Top
            }
            ModInfoControl.ShowModNameInput = False

            ' The wrapper receives this control as its host and is added to this control's own
            ' Controls.
            CurrentWrapper = New MyControlModInfoWrapper(ModInfoControl, Me)

            Me.Controls.Add(CurrentWrapper)
        End If
    End Sub

    ''' <summary>
    ''' Returns the last matching index, or -1 when the driver is not shown; the loop never stops
    ''' early.
    ''' </summary>
    Private Function FindModControlIndex(ByRef TempDriverToFind As ClassDataModsDriversDriver) As Integer
        Dim Result As Integer = -1

        For index = 0 To Me.FlowDrivers.Controls.Count - 1
            If DirectCast(Me.FlowDrivers.Controls.Item(index), MyControlDriverInLibraryOrMod).MyDriver Is TempDriverToFind Then
                Result = index
            End If
        Next

        Return Result
    End Function

    Private Sub MyControlModDriverDriversManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LOverMax.Visible = False
        LTotalDrivers.Text = ""
        FlowDrivers.AllowDrop = True
        TimerFirstShow.Enabled = True
    End Sub

    Private Sub ComboMods_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboMods.SelectedIndexChanged
        If ComboMods.SelectedIndex > -1 Then
            ' Mods are found by display name, so names must stay unique; BRename_Click checks
            ' this. The index is saved so ShowMods can restore it later.
            CurrentMod = MyData.Mods.Drivers.AllMods.FindModByName(ComboMods.SelectedItem.ToString)
            MyData.Config.SetData("MyControlModDriverDriversManager.SelectedMod", ComboMods.SelectedIndex.ToString)
        Else
            CurrentMod = Nothing
        End If

        ' The info panel comes first because ShowDrivers ends by positioning CurrentWrapper.
        ShowModInfo()
        ShowDrivers()
    End Sub

    Private Sub BAdd_Click(sender As Object, e As EventArgs) Handles BAdd.Click
        ' On OK the new mod is registered, and selecting its name raises
        ' ComboMods_SelectedIndexChanged, which loads it.
        Dim Temp = New DAddDriverMod

        Temp.ShowDialog(Me)

        If Temp.DialogResult = DialogResult.OK Then
            MyCode.Main.Mods.Drivers.DriversManager.AddMod(Temp.AddedMod)

            ComboMods.Items.Add(Temp.AddedMod.Name)
            ComboMods.SelectedItem = Temp.AddedMod.Name

            VerifyButtons()
        End If
    End Sub

    Private Sub BRename_Click(sender As Object, e As EventArgs) Handles BRename.Click
        ' The add dialog is reused only to obtain a new name; the rest of AddedMod is not used.
        Dim TempMod As ClassDataModsDriversMod = MyData.Mods.Drivers.AllMods.FindModByName(ComboMods.SelectedItem.ToString)

        Dim Temp = New DAddDriverMod

        Temp.ShowDialog(Me)

        If Temp.DialogResult = DialogResult.OK Then
            Dim NewName As String = Temp.AddedMod.Name

            If MyData.Mods.Drivers.AllMods.FindModByName(NewName) Is Nothing Then
                TempMod.Name = NewName

                ' The renamed entry is re-added at the end of the combo list and reselected, which
                ' reloads the mod through SelectedIndexChanged.
                ComboMods.Items.RemoveAt(ComboMods.SelectedIndex)
                ComboMods.Items.Add(NewName)
                ComboMods.SelectedItem = NewName
            Else
                MsgBox("This mod name already exists.")
            End If
        End If
    End Sub

    Private Sub BRemove_Click(sender As Object, e As EventArgs) Handles BRemove.Click
        Dim Msg = MsgBox("Remove the selected mod?", vbYesNo)

        If Msg = vbYes Then
            MyCode.Main.Mods.Drivers.DriversManager.RemoveMod(CurrentMod)

            ComboMods.Items.RemoveAt(ComboMods.SelectedIndex)

            ' Removing the selected item leaves no selection; picking the first remaining mod
            ' loads it through SelectedIndexChanged.
            If ComboMods.Items.Count > 0 And ComboMods.SelectedIndex = -1 Then ComboMods.SelectedIndex = 0
            If ComboMods.SelectedIndex = -1 Then FlowDrivers.Controls.Clear() 'If there is no more mods, remove the drivers from the last mod

            VerifyButtons()
        End If
    End Sub

    Private Sub ComboLibraries_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboLibraries.SelectedIndexChanged
        ' Libraries are also found by display name.
        CurrentLibrary = MyData.Mods.Drivers.AllLibraries.FindLibraryByName(ComboLibraries.SelectedItem.ToString)

        Me.ShowDriversInLibrary()
    End Sub

    ''' <summary>
    ''' The button stays disabled for the whole batch. Each DriverAddToMod call reruns
    ''' VerifyButtons, so the cost grows with the list size. Requires CurrentMod.
    ''' </summary>
    Private Sub BAddAllFromLibraryToMod_Click(sender As Object, e As EventArgs) Handles BAddAllFromLibraryToMod.Click
        BAddAllFromLibraryToMod.Enabled = False

        Dim AddList As New List(Of ClassDataModsDriversDriver)

        For Each TempControl As MyControlDriverInLibraryOrMod In FlowLibraryDrivers.Controls
            If CurrentMod.Drivers.Contains(TempControl.MyDriver) = False Then
                AddList.Add(TempControl.MyDriver)
            End If
        Next

        For Each TempDriver As ClassDataModsDriversDriver In AddList
            DriverAddToMod(TempDriver)
        Next

        BAddAllFromLibraryToMod.Enabled = True
    End Sub

    ''' <summary>
    ''' Matches are collected first because DriverRemovedFromMod removes controls from FlowDrivers,
    ''' the collection being enumerated here.
    ''' </summary>
    Private Sub BRemoveAllModOfThisLibrary_Click(sender As Object, e As EventArgs) Handles BRemoveAllModOfThisLibrary.Click
        BRemoveAllModOfThisLibrary.Enabled = False

        Dim RemoveList As New List(Of ClassDataModsDriversDriver)

        For Each TempControl As MyControlDriverInLibraryOrMod In FlowDrivers.Controls
            If CurrentLibrary.Drivers.Contains(TempControl.MyDriver) Then
                RemoveList.Add(TempControl.MyDriver)
            End If
        Next

        For Each TempDriver As ClassDataModsDriversDriver In RemoveList
            DriverRemovedFromMod(TempDriver)
        Next

        BRemoveAllModOfThisLibrary.Enabled = True
    End Sub

    Private Sub BSave_Click(sender As Object, e As EventArgs) Handles BSave.Click
        MyData.Mods.Drivers.SaveMods()
        MsgBox("Driver Mods Saved.")
    End Sub

    ''' <summary>
    ''' Disabled first so this runs once. Mods are filled before libraries, so when the library
    ''' panel loads its VerifyButtons already sees the selected mod's drivers.
    ''' </summary>
    Private Sub TimerFirstShow_Tick(sender As Object, e As EventArgs) Handles TimerFirstShow.Tick
        TimerFirstShow.Enabled = False
        ShowMods()
        ShowLibraries()
        VerifyButtons()
    End Sub
End Class
