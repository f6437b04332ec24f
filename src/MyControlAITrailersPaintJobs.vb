' Edits a mod of AI trailer paint jobs. On load it builds the mod-information panel, loads the
' trailer data from MyData and fills a flow panel with one item control per trailer not marked
' deleted. Each item control raises remove and duplicate events that this control handles by
' updating the shared data store and the panel together. Saving writes both the mod info and the
' trailer data. Packing saves first, validates, asks before replacing an existing mod, then starts
' the packing code and waits for the working panel to close.
Imports LordeTra.MyControlAITrailerPaintJobItem

Public Class MyControlAITrailersPaintJobs
    Private MyModInfo As ClassModInfo = Nothing
    Private ModInfoControl As MyControlModInformation = Nothing
    ''' <summary>
    ''' Filled alongside the flow panel in ShowData, BAddTrailer_Click and
    ''' AddDuplicateClicked_Handler; ShowData clears it before refilling.
    ''' </summary>
    Private Trailers As New List(Of ClassDataAITrailerPaintJob)


#Region "Trailers"
    ''' <summary>
    ''' Removes the trailer from the data store by name, then drops its control from the panel. Both
    ''' handlers are detached before Dispose so the disposed control keeps no delegates pointing
    ''' back to this control.
    ''' </summary>
    Private Sub RemoveClicked_Handler(ByRef TempControl As MyControlAITrailerPaintJobItem)
        MyData.Mods.AITrailersPaintJob.RemoveTrailer(TempControl.MyTrailer.Name)
        Me.FlowTrailers.Controls.Remove(TempControl)
        RemoveHandler TempControl.RemoveClicked, AddressOf RemoveClicked_Handler
        RemoveHandler TempControl.AddDuplicateClicked, AddressOf AddDuplicateClicked_Handler
        TempControl.Dispose()
    End Sub

    Private Sub AddDuplicateClicked_Handler(ByRef TempControl As MyControlAITrailerPaintJobItem)
        Dim NewTrailer As ClassDataAITrailerPaintJob
        ' The data store builds the copy from the clicked item's trailer; it is then shown and
        ' wired exactly like a newly added trailer.
        NewTrailer = MyData.Mods.AITrailersPaintJob.GetDuplicateTrailer(TempControl.MyTrailer)
        Me.Trailers.Add(NewTrailer)
        Dim NewControl As New MyControlAITrailerPaintJobItem(NewTrailer)
        Me.FlowTrailers.Controls.Add(NewControl)
        Me.FlowTrailers.ScrollControlIntoView(NewControl)
        ' Reuses the resize logic with empty arguments so the new item gets the same width as the
        ' others before layout is redone.
        FlowTrailers_SizeChanged(Nothing, Nothing)
        AddHandler NewControl.RemoveClicked, AddressOf RemoveClicked_Handler
        AddHandler NewControl.AddDuplicateClicked, AddressOf AddDuplicateClicked_Handler
    End Sub

    Private Sub ShowData()
        ' Handlers are detached before Clear so the discarded item controls no longer reference
        ' this control's handlers.
        For Each tempcontrol As MyControlAITrailerPaintJobItem In FlowTrailers.Controls
            RemoveHandler tempcontrol.RemoveClicked, AddressOf RemoveClicked_Handler
            RemoveHandler tempcontrol.AddDuplicateClicked, AddressOf AddDuplicateClicked_Handler
        Next

        ' Layout is suspended so the panel lays out once after all items are added rather than
        ' after each one.
        FlowTrailers.SuspendLayout()

        FlowTrailers.Controls.Clear()
        Me.Trailers.Clear()
        For Each kvp As KeyValuePair(Of String, ClassDataAITrailerPaintJob) In MyData.Mods.AITrailersPaintJob.Trailers
            ' Trailers flagged Deleted stay in the store but get no control and are left out of
            ' the local list.
            If Not kvp.Value.Deleted Then
                Me.Trailers.Add(kvp.Value)
                Dim NewControl As New MyControlAITrailerPaintJobItem(kvp.Value)
                Me.FlowTrailers.Controls.Add(NewControl)
                AddHandler NewControl.RemoveClicked, AddressOf RemoveClicked_Handler
                AddHandler NewControl.AddDuplicateClicked, AddressOf AddDuplicateClicked_Handler
            End If
        Next

        FlowTrailers.ResumeLayout()

    End Sub

#End Region

    Private Sub SaveData()
        MyModInfo.Save()

        MyLibs.UI.StartWorkingPanel(0, False, Nothing, True)

        MyData.Mods.AITrailersPaintJob.Save()

        MyLibs.UI.EndWorkingPanel()
    End Sub

    Private Sub MyControlAITrailersPaintJobs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MyModInfo = New ClassModInfo
        MyModInfo.Compatibility = CType(MyData.SCS.CurrentGame, ClassModInfo.ECompatibility)
        MyModInfo.Category = ClassModInfo.ECategories.Trailers
        ' Mod info lives in a per-game folder under the trailer data path, "<Path>\Mod Info
        ' <game>\", so each game keeps separate mod details.
        MyModInfo.Load(MyData.Mods.AITrailersPaintJob.Path & "\Mod Info " & MyData.SCS.CurrentGame.ToString & "\")
        ' When no image was loaded, an empty Jpg image record pointing at the same folder is
        ' created so the info control has one to show.
        If MyModInfo.OriginalImage Is Nothing Then
            MyModInfo.OriginalImage = New ClassOriginalImage(MyData.Mods.AITrailersPaintJob.Path & "\Mod Info " & MyData.SCS.CurrentGame.ToString & "\", "", ClassOriginalImage.EImageType.Jpg)
        End If

        ModInfoControl = New MyControlModInformation(MyModInfo, MyData.Mods.AITrailersPaintJob.Path & "\Mod Info " & MyData.SCS.CurrentGame.ToString & "\") With {
            .Dock = DockStyle.Top
        }
        Dim ControlWrapper As New MyControlModInfoWrapper(ModInfoControl, Me)
        Me.Controls.Add(ControlWrapper)


        ' Trailer data must be loaded before ShowData, which reads the store's Trailers
        ' dictionary.
        MyData.Mods.AITrailersPaintJob.Load()

        ShowData()
    End Sub

    Private Sub BAddTrailer_Click(sender As Object, e As EventArgs) Handles BAddTrailer.Click
        Dim NewName As String = InputBox("Enter new trailer name")

        If NewName = "" Then Exit Sub

        Dim NewTrailerType As String = ""
        Dim TypeList As List(Of String) = MyData.Res.AI_Trailers_Paint_Jobs.GetTrailerTypes(ClassSCS.EGame.NotSet)
        ' With several types the user picks one; with a single type it is used directly.
        ' Cancelling the dialog leaves the type empty, and the check below then exits.
        If TypeList.Count > 1 Then
            Dim DTrailerType As New DGetItemFromComboBox("Select a trailer type", TypeList, True)
            If DTrailerType.ShowDialog = DialogResult.OK Then
                NewTrailerType = DTrailerType.SelectedItem
            End If
            DTrailerType.Dispose()
        Else
            NewTrailerType = TypeList(0)
        End If

        If NewTrailerType = "" Then Exit Sub

        ' Names are checked per trailer type, so the same name may exist under a different type.
        If MyData.Mods.AITrailersPaintJob.DoesTrailerNameExist(NewName, NewTrailerType) = False Then
            Dim NewTrailer As ClassDataAITrailerPaintJob = MyData.Mods.AITrailersPaintJob.GetNewTrailer(NewName, NewTrailerType)
            Me.Trailers.Add(NewTrailer)
            Dim NewControl As New MyControlAITrailerPaintJobItem(NewTrailer)
            Me.FlowTrailers.Controls.Add(NewControl)
            Me.FlowTrailers.ScrollControlIntoView(NewControl)
            FlowTrailers_SizeChanged(Nothing, Nothing)
            AddHandler NewControl.RemoveClicked, AddressOf RemoveClicked_Handler
            AddHandler NewControl.AddDuplicateClicked, AddressOf AddDuplicateClicked_Handler
        Else
            MsgBox("The selected name already exists for this trailer type. Please choose another trailer name.")
        End If

    End Sub

    Private Sub BSave_Click(sender As Object, e As EventArgs) Handles BSave.Click
        SaveData()
        MsgBox("Saved.")
    End Sub

    Private Sub BPackMod_Click(sender As Object, e As EventArgs) Handles BPackMod.Click
        ' The button is disabled to block repeat clicks during save and validation; it is
        ' re-enabled at the end on every path.
        BPackMod.Enabled = False
        SaveData()

        ' An empty reply means the mod is valid; otherwise it lists the missing information, which
        ' is shown below.
        Dim Reply As String = MyModInfo.ValidateMod
        If Reply = "" Then
            Dim DoRun As Boolean = True
            ' DoRun starts True, so only a "No" to the replace prompt stops packing.
            If MyData.SCS.DoesModAlreadyExist(Me.MyModInfo, MyData.SCS.CurrentGame) Then
                If MsgBox("A mod with this name already exists, do you want to replace it?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    DoRun = True
                Else
                    DoRun = False
                End If
            End If
            If DoRun Then
                Me.Enabled = False
                MyLibs.General.SetWaitCursor()

                MyCode.Main.Mods.AITrailersPaintJobs.StartPacking(MyModInfo, MyData.SCS.CurrentGame, "")


                MyLibs.General.SetDefaultCursor()
                BPackMod.Enabled = True
                Me.Enabled = True

                ' Packing can still be running behind the working panel, so messages are pumped
                ' until it closes; only then is WorkCanceled read to pick the result message.
                Do While MyLibs.UI.WorkingPanelVisible
                    Application.DoEvents()
                Loop
                If Not MyLibs.UI.WorkCanceled Then
                    MsgBox("Mod is now ready to activate in " & MyData.SCS.CurrentGame.ToString & ".")

                Else
                    MsgBox("Mod packing canceled.")
                End If
            End If
        Else
            MsgBox("Could not pack the mod as there is missing information:" & vbNewLine & Reply)
        End If
        BPackMod.Enabled = True
        Me.Enabled = True
    End Sub

    Private Sub FlowTrailers_SizeChanged(sender As Object, e As EventArgs) Handles FlowTrailers.SizeChanged
        For Each Temp As MyControlAITrailerPaintJobItem In FlowTrailers.Controls
            ' Each item is stretched to the panel width minus 30 pixels, keeping its own height.
            Temp.Size = New Size(FlowTrailers.Width - 30, Temp.Height)
        Next

        ' Toggling WrapContents twice leaves its value unchanged but forces the flow panel to lay
        ' out its items again with their new sizes.
        FlowTrailers.WrapContents = Not FlowTrailers.WrapContents
        FlowTrailers.WrapContents = Not FlowTrailers.WrapContents
    End Sub

    Private Sub BEditSourceFiles_Click(sender As Object, e As EventArgs) Handles BEditSourceFiles.Click
        ' The two source files are looked up by the current game's name plus fixed suffixes and
        ' are edited together in one modal editor.
        Dim SourceList As New List(Of ClassSourceFile) From {MyLibs.SourceFiles.GetSourceFileByName(MyData.SCS.CurrentGame.ToString & "_AI_Trailers_Paint_Jobs"),
                                                              MyLibs.SourceFiles.GetSourceFileByName(MyData.SCS.CurrentGame.ToString & "_AI_Trailers_Paint_Jobs_Defs")}
        Dim DEditor As New FSourceFileEditor(SourceList)
        DEditor.ShowDialog(Me)
        DEditor.Dispose()
    End Sub
End Class
