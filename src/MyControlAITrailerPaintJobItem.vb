''' <summary>
''' Edits one AI trailer paint job inside a user control. On Load it first builds a color picker
''' from the color saved in config, then fills labels, combos and a flow panel of per-location child
''' controls from the trailer. Each change handler writes straight back to the shared trailer
''' object, so the control keeps no separate copy of the values. Removal and duplication are only
''' raised as events for the owner to carry out, while dialogs handle replacements, mapping views,
''' previews and renaming.
''' </summary>
Public Class MyControlAITrailerPaintJobItem

    Public MyTrailer As ClassDataAITrailerPaintJob = Nothing
    Private CurrentItem As ClassImagesLibraryItem = Nothing
    Private ControlTrailerColor As MyControlColorPickerSmall


    Public Event RemoveClicked(ByRef TempControl As MyControlAITrailerPaintJobItem)
    ''' <summary>
    ''' The picked color is saved under one config key shared by every instance, so the next control
    ''' that loads starts with it. It is also copied into the trailer and into the background of
    ''' each location child.
    ''' </summary>
    Private Sub TrailerColorChanged_EventHandler(TempColor As System.Drawing.Color)
        MyData.Config.SetData(NameOf(MyControlAITrailerPaintJobItem) & ".TrailerColor", MyLibs.Graphics.GetHexColorFromABGR(TempColor, True))
        MyTrailer.TrailerColor = TempColor
        ' The loop casts every child to the location control type, which works because ShowData is
        ' the only code that fills this panel.
        For Each TempItem As MyControlAITrailerPaintJobItemLocation In Me.FlowLocations.Controls
            TempItem.PicBackColor = TempColor
        Next
    End Sub

    Private Sub ShowData()
        ' The name is read from the first LocationData entry, so LocationData must hold at least
        ' one entry.
        Me.LName.Text = Me.MyTrailer.LocationData.ElementAt(0).Value.UserData("TrailerName")
        Dim tempLocations As List(Of String) = MyData.Res.AI_Trailers_Paint_Jobs.GetTrailerLocations(Me.MyTrailer.TrailerType, ClassSCS.EGame.NotSet)

        Me.FlowLocations.Controls.Clear()
        For Each TempLocation As String In tempLocations
            ' This reads ControlTrailerColor, so ShowColorPickers must run before ShowData, as the
            ' Load handler does.
            Me.FlowLocations.Controls.Add(New MyControlAITrailerPaintJobItemLocation(Me.MyTrailer, TempLocation) With {.PicBackColor = Me.ControlTrailerColor.PickedColor})
        Next

        ' An empty mapping type is shown as "Clamp". Setting SelectedItem raises the combo's
        ' change handler, which writes the shown value back into the trailer when it matches an
        ' item.
        If Me.MyTrailer.UVMappingType = "" Then Me.ComboTextureType.SelectedItem = "Clamp" Else Me.ComboTextureType.SelectedItem = Me.MyTrailer.UVMappingType
        Me.LType.Text = Me.MyTrailer.TrailerType
        Me.TReplaces.Text = MyLibs.General.GetStringFromListItems(Me.MyTrailer.Replaces, ", ")
        Me.ChIncludeInMod.Checked = Me.MyTrailer.IncludeInMod
        ' This converts the factor to a list index, so 1 selects index 0 ("Default") and 2 selects
        ' index 1 ("HD"). The resolution handler applies the reverse, adding 1.
        Me.ComboResolution.SelectedIndex = CInt(Me.MyTrailer.ResolutionFactor - 1)
    End Sub

    Private Sub ShowColorPickers()
        Dim TempHexColor As String = MyData.Config.GetData(NameOf(MyControlAITrailerPaintJobItem) & ".TrailerColor", "FFFFFFFF")
        Me.ControlTrailerColor = New MyControlColorPickerSmall(MyLibs.Graphics.GetColorFromHexABGR(TempHexColor), Nothing)

        AddHandler Me.ControlTrailerColor.ColorChanged, AddressOf Me.TrailerColorChanged_EventHandler
        Me.PanelTrailerColor.Controls.Add(Me.ControlTrailerColor)
    End Sub

    Public Sub New(TempTrailer As ClassDataAITrailerPaintJob)

        ' This call is required by the designer.
        InitializeComponent()
        Me.MyTrailer = TempTrailer
        ' The order of these items must match the index mapping used for ResolutionFactor.
        Me.ComboResolution.Items.Add("Default")
        Me.ComboResolution.Items.Add("HD")
        ' The texture-type items are the enum's names, so UVMappingType is stored as one of those
        ' strings.
        For Each TempItem As String In MyLibs.General.GetEnumNames(GetType(ClassSCSTobjFile.EAddr))
            Me.ComboTextureType.Items.Add(TempItem)
        Next

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub MyControlAITrailerPaintJobItem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ShowColorPickers()
        Me.ShowData()
    End Sub

    Private Sub ChIncludeInMod_CheckedChanged(sender As Object, e As EventArgs) Handles ChIncludeInMod.CheckedChanged
        Me.MyTrailer.IncludeInMod = Me.ChIncludeInMod.Checked
    End Sub

    Private Sub BRemove_Click(sender As Object, e As EventArgs) Handles BRemove.Click
        If MsgBox("Remove this trailer paint job?", MsgBoxStyle.YesNo) = vbYes Then
            RaiseEvent RemoveClicked(Me)
        End If
    End Sub

    Private Sub ComboResolution_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboResolution.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, and that case is skipped so the stored
        ' factor never becomes 0.
        If Me.ComboResolution.SelectedIndex > -1 Then
            Me.MyTrailer.ResolutionFactor = Me.ComboResolution.SelectedIndex + 1
        End If
    End Sub

    Private Sub BViewMaps_Click(sender As Object, e As EventArgs) Handles BViewMaps.Click
        Dim TempDialog = New DMappingTypeViewer()
        TempDialog.ShowDialog(Me)
    End Sub

    Private Sub ComboTextureType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboTextureType.SelectedIndexChanged
        If Me.ComboTextureType.SelectedIndex > -1 Then
            Me.MyTrailer.UVMappingType = Me.ComboTextureType.SelectedItem.ToString
        End If
    End Sub

    Private Sub BReplaces_Click(sender As Object, e As EventArgs) Handles BReplaces.Click
        Dim TempForm = New DAITrailersPaintJobsChooseReplaces(Me.MyTrailer)
        TempForm.ShowDialog(Me)
        ' The label is refreshed after the modal dialog closes because that dialog can change the
        ' trailer's Replaces list.
        Me.TReplaces.Text = MyLibs.General.GetStringFromListItems(Me.MyTrailer.Replaces, ", ")
    End Sub

    Private Sub BPreview_Click(sender As Object, e As EventArgs) Handles BPreview.Click
        ' The preview is rendered at a fixed 1024 by 512 and opened modeless.
        Dim tempDialog As New FSCSBaseItemViewer(".image", MyTrailer.GetFinalImage(New Size(1024, 512)))
        tempDialog.Show()
    End Sub

    Private Sub BRename_Click(sender As Object, e As EventArgs) Handles BRename.Click
        Dim NewName As String = InputBox("Enter the new name for this trailer.")
        ' An empty answer, which InputBox also returns on Cancel, leaves the trailer unchanged.
        If NewName = "" Then Exit Sub
        ' Name uniqueness is checked only among trailers of the same type.
        If MyData.Mods.AITrailersPaintJob.DoesTrailerNameExist(NewName, Me.MyTrailer.TrailerType) = False Then
            Me.MyTrailer.Rename(NewName)
            Me.LName.Text = Me.MyTrailer.Name
        Else
            MsgBox("This name already exists. Please choose another name.")
        End If
    End Sub

    ''' <summary>
    ''' Duplication is left to the handler of this event, which receives this control.
    ''' </summary>
    Public Event AddDuplicateClicked(ByRef TempControl As MyControlAITrailerPaintJobItem)

    Private Sub BDuplicate_Click(sender As Object, e As EventArgs) Handles BDuplicate.Click
        RaiseEvent AddDuplicateClicked(Me)
    End Sub
End Class
