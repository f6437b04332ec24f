' Provides a panel for managing driver libraries: choosing the current library, adding, renaming,
' removing and saving libraries, and creating drivers, each shown as a card. Selecting a library
' in the combo box is the hub of the panel: it sets CurrentLibrary, stores the choice in the
' config, and rebuilds every card through ShowDrivers. Each card's driver has its DriverDeleted
' and DriverChangedLibrary events wired to this panel, so a card can report its own deletion or
' move. Library and driver changes go through the LibrariesManager, and the combo items and cards
' are then updated to match.
Imports LordeTra.ClassDataModsDriversDriver

Public Class MyControlModDriverLibrariesManager

    ''' <summary>
    ''' The library whose drivers are shown. It is set only by the combo selection handler and is
    ''' Nothing when no item is selected.
    ''' </summary>
    Dim CurrentLibrary As ClassDataModsDriversLibrary = Nothing
    ''' <summary>
    ''' True while Load restores the saved selection, so the selection events it causes do not write
    ''' that selection back to the config.
    ''' </summary>
    Dim Loading As Boolean = False

    Private Sub DriverChangedLibrary_EventHandler(ByRef TempDriver As ClassDataModsDriversDriver)
        Call DriverChangedLibrary(TempDriver)
    End Sub


    Private Sub DriverDeleted_EventHandler(ByRef TempDriver As ClassDataModsDriversDriver)
        Call DriverDeleted(TempDriver)
    End Sub

    ''' <summary>
    ''' BAddLibrary is not touched here, so a first library can still be created when none exist.
    ''' </summary>
    Private Sub VerifyButtonsToEnable()
        If MyData.Mods.Drivers.AllLibraries.Libraries.Count = 0 Then
            ComboLibraries.Enabled = False
            BRenameLibrary.Enabled = False
            BRemoveLibrary.Enabled = False
            GroupDrivers.Enabled = False
        Else
            ComboLibraries.Enabled = True
            BRenameLibrary.Enabled = True
            BRemoveLibrary.Enabled = True
            GroupDrivers.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' When a name is passed, index 0 is not chosen here, so the caller can select that name itself
    ''' and avoid rebuilding the first library's cards in between.
    ''' </summary>
    Private Sub ShowLibraries(Optional TempSelectName As String = "")
        ComboLibraries.Items.Clear()

        For Each TempLibrary As ClassDataModsDriversLibrary In MyData.Mods.Drivers.AllLibraries.Libraries
            ComboLibraries.Items.Add(TempLibrary.Name)
        Next

        If ComboLibraries.Items.Count > 0 And TempSelectName = "" Then
            ComboLibraries.SelectedIndex = 0
        End If
    End Sub

    Private Sub ShowDrivers()
        ' The panel stays disabled while cards are rebuilt, because Application.DoEvents below
        ' lets other input run during the loop.
        Me.Enabled = False

        Call MyLibs.UI.StartWorkingPanel(If(CurrentLibrary IsNot Nothing, CurrentLibrary.Drivers.Count, 0), False, Nothing, True)
        FlowDrivers.SuspendLayout()
        ' The drivers outlive their cards, so the handlers added below for the old cards are
        ' removed first.
        For Index As Integer = FlowDrivers.Controls.Count - 1 To 0 Step -1
            RemoveHandler CType(FlowDrivers.Controls(Index), MyControlDriverInLibrary).MyDriver.DriverDeleted, AddressOf DriverDeleted_EventHandler
            RemoveHandler CType(FlowDrivers.Controls(Index), MyControlDriverInLibrary).MyDriver.DriverChangedLibrary, AddressOf DriverChangedLibrary_EventHandler
            FlowDrivers.Controls(Index).Dispose()
        Next
        FlowDrivers.Controls.Clear()

        Application.DoEvents()

        LTotal.Text = ""
        If CurrentLibrary IsNot Nothing Then
            ' The drivers are looked up again by the combo's selected name. Every card gets
            ' handlers for its driver's events and moves the progress bar one step.
            Dim TempDrivers As List(Of MyControlDriverInLibrary) = MyControlDriverInLibrary.GetControlsFromDrivers(MyData.Mods.Drivers.AllLibraries.FindLibraryByName(ComboLibraries.SelectedItem.ToString).Drivers)

            Dim RecordNr As Integer = 1
            For Each TempDriver As MyControlDriverInLibrary In TempDrivers
                AddHandler TempDriver.MyDriver.DriverDeleted, AddressOf DriverDeleted_EventHandler
                AddHandler TempDriver.MyDriver.DriverChangedLibrary, AddressOf DriverChangedLibrary_EventHandler

                FlowDrivers.Controls.Add(TempDriver)
                Application.DoEvents()
                RecordNr += 1
                MyLibs.UI.IncreaseWorkProgressValue(1)
            Next

            LTotal.Text = "Total: " + FlowDrivers.Controls.Count.ToString
        End If
        FlowDrivers.ResumeLayout()
        Me.Enabled = True

        Call MyLibs.UI.EndWorkingPanel()
    End Sub

    ''' <summary>
    ''' Takes the driver out of the current library and then drops its card. A move to another
    ''' library, by contrast, only drops the card.
    ''' </summary>
    Private Sub DriverDeleted(ByRef TempDriver As ClassDataModsDriversDriver)
        Call MyCode.Main.Mods.Drivers.LibrariesManager.RemoveDriver(TempDriver, CurrentLibrary)
        Call RemoveDriverFromFlowControl(TempDriver)
        LTotal.Text = "Total: " + FlowDrivers.Controls.Count.ToString
    End Sub

    Private Sub DriverChangedLibrary(ByRef TempDriver As ClassDataModsDriversDriver)
        Call RemoveDriverFromFlowControl(TempDriver)
        LTotal.Text = "Total: " + FlowDrivers.Controls.Count.ToString
    End Sub

    ''' <summary>
    ''' Scans from the end and removes every card that holds this same driver instance. Because the
    ''' scan moves downwards, HighestIndex ends at the lowest removed index. Example: with five
    ''' cards and the driver on card 2, that card is removed and the card now at index 2 (formerly
    ''' 3) is scrolled into view.
    ''' </summary>
    Private Sub RemoveDriverFromFlowControl(ByRef TempDriver As ClassDataModsDriversDriver)
        Dim LastIndex As Integer = FlowDrivers.Controls.Count - 1
        Dim HighestIndex As Integer = 0

        Do While LastIndex > -1
            If CType(FlowDrivers.Controls(LastIndex), MyControlDriverInLibrary).MyDriver Is TempDriver Then
                FlowDrivers.Controls.RemoveAt(LastIndex)
                HighestIndex = LastIndex
            End If
            LastIndex -= 1
        Loop

        ' The index is clamped when the removed card was last. Example: with five cards and the
        ' driver on card 4, four cards remain, so index 3 is used. If the list is now empty, the
        ' clamp gives -1.
        If HighestIndex > FlowDrivers.Controls.Count - 1 Then
            HighestIndex = FlowDrivers.Controls.Count - 1
        End If

        ' Nothing is scrolled when no card matched, when the first card matched, or when the list
        ' is empty.
        If HighestIndex > 0 Then
            FlowDrivers.ScrollControlIntoView(FlowDrivers.Controls(HighestIndex))
        End If

        LTotal.Text = "Total: " + FlowDrivers.Controls.Count.ToString
    End Sub

    ''' <summary>
    ''' Reads the cards in their current on-screen order after a drag and passes that driver order
    ''' to the manager for the current library.
    ''' </summary>
    Private Sub DragAndDropped()
        Dim TempList As New List(Of ClassDataModsDriversDriver)
        For Each Driver As MyControlDriverInLibraryOrMod In FlowDrivers.Controls
            TempList.Add(Driver.MyDriver)
        Next

        Call MyCode.Main.Mods.Drivers.LibrariesManager.ReorderDrivers(TempList, CurrentLibrary)
    End Sub

    Private Sub MyControlModDriverLibrariesManager_Load(sender As Object, e As EventArgs) Handles Me.Load
        Loading = True

        Call VerifyButtonsToEnable()

        Dim TempSelected As String = MyData.Config.GetData("MyControlModDriverLibrariesManager.SelectedLibrary", "")

        ' ShowLibraries is given the saved name so it skips its default pick. The saved library is
        ' then chosen if it still exists, otherwise the first one. Either choice raises the
        ' selection event that builds the cards.
        If TempSelected <> "" Then
            Call ShowLibraries(TempSelected)
            If ComboLibraries.Items.Contains(TempSelected) Then
                ComboLibraries.SelectedItem = TempSelected
            ElseIf ComboLibraries.Items.Count > 0 Then
                ComboLibraries.SelectedIndex = 0
            End If
        Else
            Call ShowLibraries()
        End If

        Loading = False
    End Sub
    Private Sub BAddLibrary_Click(sender As Object, e As EventArgs) Handles BAddLibrary.Click
        Dim WLibrary As New DAddDriverLibrary

        WLibrary.ShowDialog(Me)

        ' Selecting the new name raises the selection event, which makes it the current library
        ' and shows its (possibly empty) card list.
        If WLibrary.DialogResult = DialogResult.OK Then
            MyCode.Main.Mods.Drivers.LibrariesManager.AddLibrary(WLibrary.AddedLibrary)
            ComboLibraries.Items.Add(WLibrary.AddedLibrary.Name)
            ComboLibraries.SelectedItem = WLibrary.AddedLibrary.Name
            Call VerifyButtonsToEnable()
        End If
    End Sub

    Private Sub BCreateNewDriver_Click(sender As Object, e As EventArgs) Handles BCreateNewDriver.Click
        Dim TempDriver As New ClassDataModsDriversDriver
        TempDriver.Library = MyData.Mods.Drivers.AllLibraries.FindLibraryByName(ComboLibraries.SelectedItem.ToString)
        ' The editor may change the driver's Library, so the comparison after OK checks whether a
        ' card belongs in the list now shown.
        TempDriver.OriginalImage = New ClassOriginalImage(MyData.Mods.Drivers.Path + "Original Images\", "", ClassOriginalImage.EImageType.Jpg)

        Dim DriverEditor As New DDriverEditor With {.MyDriver = TempDriver}

        DriverEditor.ShowDialog(Me)

        If DriverEditor.DialogResult = DialogResult.OK Then
            ' The driver is added to the library the editor left it in. A card is created only if
            ' that library is the selected one, and the total is refreshed in either case.
            MyCode.Main.Mods.Drivers.LibrariesManager.AddDriver(TempDriver, TempDriver.Library)
            If MyData.Mods.Drivers.AllLibraries.FindLibraryByName(ComboLibraries.SelectedItem.ToString) Is TempDriver.Library Then
                Dim NewControl As New MyControlDriverInLibrary With {.MyDriver = TempDriver}
                AddHandler TempDriver.DriverDeleted, AddressOf DriverDeleted_EventHandler
                AddHandler TempDriver.DriverChangedLibrary, AddressOf DriverChangedLibrary_EventHandler
                FlowDrivers.Controls.Add(NewControl)
                FlowDrivers.ScrollControlIntoView(NewControl)
            End If
            LTotal.Text = "Total: " + FlowDrivers.Controls.Count.ToString
        End If
    End Sub

    Private Sub ComboLibraries_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboLibraries.SelectedIndexChanged
        ' Every change of selection, including a change to no selection, rebuilds the cards.
        If ComboLibraries.SelectedIndex > -1 Then
            CurrentLibrary = MyData.Mods.Drivers.AllLibraries.FindLibraryByName(ComboLibraries.SelectedItem.ToString)
            If Not Loading Then
                MyData.Config.SetData("MyControlModDriverLibrariesManager.SelectedLibrary", ComboLibraries.SelectedItem.ToString)
            End If
        Else
            CurrentLibrary = Nothing
            If Not Loading Then
                MyData.Config.SetData("MyControlModDriverLibrariesManager.SelectedLibrary", "")
            End If
        End If

        Call ShowDrivers()
    End Sub

    Private Sub BSave_Click(sender As Object, e As EventArgs) Handles BSave.Click
        MyLibs.General.SetWaitCursor()
        Me.Enabled = False
        ' The panel is disabled and the wait cursor shown while all libraries are saved.
        MyData.Mods.Drivers.SaveLibraries()
        Me.Enabled = True
        MyLibs.General.SetDefaultCursor()
        MsgBox("Driver Libraries Saved.")
    End Sub

    Private Sub BRenameLibrary_Click(sender As Object, e As EventArgs) Handles BRenameLibrary.Click
        Dim LibraryToRename As ClassDataModsDriversLibrary = MyData.Mods.Drivers.AllLibraries.FindLibraryByName(ComboLibraries.SelectedItem.ToString)
        ' The add-library dialog is reused only to ask for a name. The library object it returns
        ' is not added anywhere.
        Dim WAddLibrary As New DAddDriverLibrary

        WAddLibrary.ShowDialog(Me)

        If WAddLibrary.DialogResult = DialogResult.OK Then
            Dim TempName As String = WAddLibrary.AddedLibrary.Name
            ' A name already used by any library is refused. This includes the library's own
            ' current name, so choosing the same name shows the message.
            If MyData.Mods.Drivers.AllLibraries.FindLibraryByName(TempName) Is Nothing Then
                LibraryToRename.Name = TempName
                ' The combo entry is replaced rather than edited, so the renamed library moves to
                ' the end of the list and is selected again there.
                ComboLibraries.Items.RemoveAt(ComboLibraries.SelectedIndex)
                ComboLibraries.Items.Add(TempName)
                ComboLibraries.SelectedItem = TempName
            Else
                MsgBox("This library name already exists.")
            End If

        End If
    End Sub

    Private Sub BRemoveLibrary_Click(sender As Object, e As EventArgs) Handles BRemoveLibrary.Click
        If MsgBox("Removing this library will also delete all the drivers in this library. Are you sure that you want to delete this library?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim RemoveLibrary As ClassDataModsDriversLibrary = MyData.Mods.Drivers.AllLibraries.FindLibraryByName(ComboLibraries.SelectedItem.ToString)
            Call MyCode.Main.Mods.Drivers.LibrariesManager.RemoveLibrary(RemoveLibrary)
            ComboLibraries.Items.RemoveAt(ComboLibraries.SelectedIndex)
            ' After the entry is removed, the first remaining library is selected if nothing is
            ' selected. With no libraries left, the cards are cleared here, and the buttons and
            ' driver group are then disabled.
            If ComboLibraries.Items.Count > 0 And ComboLibraries.SelectedIndex = -1 Then
                ComboLibraries.SelectedIndex = 0
            End If
            If ComboLibraries.SelectedIndex = -1 Then
                FlowDrivers.Controls.Clear()
            End If
            Call VerifyButtonsToEnable()
        End If
    End Sub
End Class
