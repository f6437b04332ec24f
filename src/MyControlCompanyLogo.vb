' Backs a form for a company-logo paint job mod, working against the shared
' MyData.Mods.CompanyLogo settings object and a ClassModInfo loaded from a per-game "Mod Info"
' folder. On load it builds the mod-info panel, colour picker and owned-trailer list, then copies
' the stored settings into the controls. Pasting or loading a picture records it as the original
' image and opens FPhotoEditor; the accepted output becomes the logo. Save and Pack both run
' SaveData, which writes the controls back, applies license adjustments and re-displays the result
' before saving. Pack then validates the mod and waits until the working panel closes.
Imports LordeTra.ClassLibSourceFiles

Public Class MyControlCompanyLogo

    ''' <summary>
    ''' Loaded in the Load handler and saved at the end of SaveData.
    ''' </summary>
    Private MyModInfo As ClassModInfo = Nothing
    ''' <summary>
    ''' Shown inside a MyControlModInfoWrapper that the Load handler adds to this control.
    ''' </summary>
    Private ModInfoControl As MyControlModInformation = Nothing
    ''' <summary>
    ''' Kept between edits so the next Edit reuses the same editor; StartEditor only builds a new
    ''' one when this is Nothing.
    ''' </summary>
    Private MyEditor As FPhotoEditor = Nothing
    ''' <summary>
    ''' Keyed by setting name; SaveData reads the picked colour back through the "base_color" key.
    ''' </summary>
    Private MyPickers As Dictionary(Of String, MyControlColorPicker) = New Dictionary(Of String, MyControlColorPicker)
    ''' <summary>
    ''' Passed to the picker as its default value, next to the stored base colour.
    ''' </summary>
    Private ReadOnly DefaultValueBaseColor As Color = Color.FromArgb(255, 51, 51, 191)

    ''' <summary>
    ''' Maps the stored TextureScale to a combo index: 0.5 gives 0, 1 gives 1 and 2 gives 2. Any
    ''' other value leaves nothing selected, and SaveData then keeps the stored scale because its
    ''' Select Case has no matching index.
    ''' </summary>
    Private Sub ShowScale()

        ComboScale.Items.Clear()
        ComboScale.Items.Add("Low (1024x1024)")
        ComboScale.Items.Add("Medium (2048x2048)")
        ComboScale.Items.Add("High (4096x4096)")

        Select Case MyData.Mods.CompanyLogo.TextureScale
            Case 0.5
                ComboScale.SelectedIndex = 0
            Case 1
                ComboScale.SelectedIndex = 1
            Case 2
                ComboScale.SelectedIndex = 2
        End Select

    End Sub

    ''' <summary>
    ''' Pushes the stored settings into the controls. Load calls it once, and SaveData calls it
    ''' again so the form shows any values that AdjustForLicense changed.
    ''' </summary>
    Private Sub ShowData()

        ShowScale()

        TPrice.Text = MyData.Mods.CompanyLogo.Price.ToString
        TUnlockLevel.Text = MyData.Mods.CompanyLogo.UnlockLevel.ToString
        ChPlayerLogo.Checked = MyData.Mods.CompanyLogo.CreatePlayerLogo
        chUseRGBSeparateColors.Checked = MyData.Mods.CompanyLogo.UseRGBSeparatedColors

        ChCreateAITrailers.Checked = MyData.Mods.CompanyLogo.CreateAITrailers
        ChAITrailersHD.Checked = MyData.Mods.CompanyLogo.AITrailersHD
        ChAIRearLogo.Checked = MyData.Mods.CompanyLogo.AITrailersRear
        NumAITrailersMultiplier.Value = MyData.Mods.CompanyLogo.AITrailersMultiplier
        ' Setting Checked to its current value raises no CheckedChanged, so the handler is called
        ' directly to keep the dependent AI-trailer controls enabled or disabled to match.
        ChCreateAITrailers_CheckedChanged(Nothing, Nothing)

        ChOwnedTrailerMetallic.Checked = MyData.Mods.CompanyLogo.OwnedTrailerMetallic

    End Sub

    ''' <summary>
    ''' Edit, Pack and Save all need an image, so they are enabled only while PicLogo holds one.
    ''' </summary>
    Private Sub VerifyButtons()

        If PicLogo.Image IsNot Nothing Then
            BEditImage.Enabled = True
            BPackMod.Enabled = True
            BSave.Enabled = True
        Else
            BEditImage.Enabled = False
            BPackMod.Enabled = False
            BSave.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The image, type and original are used only when a new editor is built; a reused editor
    ''' ignores them. On OK, the picture box gets the output image and the stored MyImage gets a
    ''' clone of it.
    ''' </summary>
    Private Sub StartEditor(ByRef TempImage As Image, ByVal TempImageType As FPhotoEditor.EImageType, ByRef TempOriginalImage As ClassOriginalImage)

        If MyEditor Is Nothing Then
            MyEditor = New FPhotoEditor(TempImage, TempImageType, TempOriginalImage, New Size With {.Width = 900, .Height = 517})
        End If

        MyEditor.ShowDialog(Me)

        If MyEditor.DialogResult = DialogResult.OK Then
            PicLogo.Image = MyEditor.OutputImage
            MyData.Mods.CompanyLogo.MyImage = CType(MyEditor.OutputImage.Clone, Image)
            BEditImage.Enabled = True
            VerifyButtons()
        End If

    End Sub

    ''' <summary>
    ''' Replaces the dictionary and clears the panel first, so calling this again leaves no
    ''' duplicate pickers.
    ''' </summary>
    Private Sub CreateAndAddPickers()

        MyPickers = New Dictionary(Of String, MyControlColorPicker)
        PanelColorPickers.Controls.Clear()

        MyPickers.Add("base_color", New MyControlColorPicker("Default Base color", MyData.Mods.CompanyLogo.BaseColor, DefaultValueBaseColor) With {.Dock = DockStyle.Top})
        PanelColorPickers.Controls.Add(MyPickers("base_color"))

    End Sub

    ''' <summary>
    ''' Fills the combo with "None" plus each location name once, skipping repeats across trailers.
    ''' A stored name not in the list, such as the "-" that SaveData writes for "None", falls back
    ''' to index 0.
    ''' </summary>
    Private Sub ShowOwnedTrailerLocations()

        ComboOwnedTrailerLocation.Items.Clear()
        ComboOwnedTrailerLocation.Items.Add("None")

        Dim MyOwnedTrailers As List(Of ClassCompanyLogoOwnedTrailerInfo) = ClassCompanyLogoOwnedTrailerInfo.GetData(MyData.SCS.CurrentGame)
        For Each MyOwnedTrailerInfo As ClassCompanyLogoOwnedTrailerInfo In MyOwnedTrailers
            If Not ComboOwnedTrailerLocation.Items.Contains(MyOwnedTrailerInfo.LocationName) Then
                ComboOwnedTrailerLocation.Items.Add(MyOwnedTrailerInfo.LocationName)
            End If
        Next

        If ComboOwnedTrailerLocation.Items.Contains(MyData.Mods.CompanyLogo.OwnedTrailerPositionName) Then
            ComboOwnedTrailerLocation.SelectedItem = MyData.Mods.CompanyLogo.OwnedTrailerPositionName
        Else
            ComboOwnedTrailerLocation.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Copies every control back into the CompanyLogo settings, then saves both the settings and
    ''' the mod info.
    ''' </summary>
    Private Sub SaveData()

        MyData.Mods.CompanyLogo.MetallicPaint = ChMetallicPaint.Checked

        MyData.Mods.CompanyLogo.BaseColor = MyPickers("base_color").PickedColor

        ' Both boxes should hold numbers. Empty or non-numeric text keeps the stored value, which
        ' ShowData then shows again.
        If IsNumeric(TPrice.Text) Then MyData.Mods.CompanyLogo.Price = CType(TPrice.Text, Integer)
        If IsNumeric(TUnlockLevel.Text) Then MyData.Mods.CompanyLogo.UnlockLevel = CType(TUnlockLevel.Text, Integer)
        MyData.Mods.CompanyLogo.CreatePlayerLogo = ChPlayerLogo.Checked
        MyData.Mods.CompanyLogo.UseRGBSeparatedColors = chUseRGBSeparateColors.Checked
        MyData.Mods.CompanyLogo.CreateAITrailers = ChCreateAITrailers.Checked
        MyData.Mods.CompanyLogo.AITrailersHD = ChAITrailersHD.Checked
        MyData.Mods.CompanyLogo.AITrailersRear = ChAIRearLogo.Checked
        MyData.Mods.CompanyLogo.AITrailersMultiplier = CType(NumAITrailersMultiplier.Value, Integer)
        ' "None" is stored as "-". ShowOwnedTrailerLocations cannot find "-" in the list and
        ' selects "None" again.
        If ComboOwnedTrailerLocation.SelectedItem.ToString = "None" Then
            MyData.Mods.CompanyLogo.OwnedTrailerPositionName = "-"
        Else
            MyData.Mods.CompanyLogo.OwnedTrailerPositionName = ComboOwnedTrailerLocation.SelectedItem.ToString
        End If
        MyData.Mods.CompanyLogo.OwnedTrailerMetallic = ChOwnedTrailerMetallic.Checked

        Select Case ComboScale.SelectedIndex
            Case 0
                MyData.Mods.CompanyLogo.TextureScale = 0.5
            Case 1
                MyData.Mods.CompanyLogo.TextureScale = 1
            Case 2
                MyData.Mods.CompanyLogo.TextureScale = 2
        End Select

        ' The adjustment runs after all fields are written, so it sees the new values, and before
        ' ShowData, so the controls show the adjusted ones.
        MyLibs.License.ShowModifications(MyData.Mods.CompanyLogo.AdjustForLicense())

        ShowData()

        MyData.Mods.CompanyLogo.Save()

        MyModInfo.Save()

    End Sub

    Private Sub MyControlCompanyLogo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Mod info lives under the mod path in a folder named "Mod Info " plus the current game,
        ' so each game keeps its own mod info.
        MyModInfo = New ClassModInfo With {.Compatibility = MyData.SCS.CurrentGame, .Category = ClassModInfo.ECategories.PaintJobs}
        MyModInfo.Load(MyData.Mods.CompanyLogo.Path & "\Mod Info " & MyData.SCS.CurrentGame.ToString & "\")

        'Fix problems with older version mods
        If MyModInfo.OriginalImage Is Nothing Then
            MyModInfo.OriginalImage = New ClassOriginalImage(MyData.Mods.CompanyLogo.Path & "\Mod Info " & MyData.SCS.CurrentGame.ToString & "\", "", ClassOriginalImage.EImageType.Jpg)
        End If

        ModInfoControl = New MyControlModInformation(MyModInfo, MyData.Mods.CompanyLogo.Path & "\Mod Info " & MyData.SCS.CurrentGame.ToString & "\") With {.Dock = DockStyle.Top}
        Dim MyWrapper As MyControlModInfoWrapper = New MyControlModInfoWrapper(ModInfoControl, Me)
        Me.Controls.Add(MyWrapper)

        ' A settings object with no original image gets an empty PNG-typed one, so paste and load
        ' can call SetImage on it.
        If MyData.Mods.CompanyLogo.OriginalImage Is Nothing Then
            MyData.Mods.CompanyLogo.OriginalImage = New ClassOriginalImage(MyData.Mods.CompanyLogo.Path, "Company Logo Original", ClassOriginalImage.EImageType.Png)
        End If

        If MyData.Mods.CompanyLogo.MyImage IsNot Nothing Then
            PicLogo.Image = MyData.Mods.CompanyLogo.MyImage
        End If

        ChMetallicPaint.Checked = MyData.Mods.CompanyLogo.MetallicPaint

        VerifyButtons()

        ' The pickers must exist before ShowData and before any SaveData, which reads
        ' MyPickers("base_color").
        CreateAndAddPickers()

        ' Must run before ShowData, so the owned-trailer combo always has a selection that
        ' SaveData and the SelectedIndexChanged handler can read.
        ShowOwnedTrailerLocations()

        ShowData()

    End Sub

    Private Sub BPastePhoto_Click(sender As Object, e As EventArgs) Handles BPastePhoto.Click

        ' Nothing comes back when the clipboard gives no image, and then no state changes.
        Dim TempImage As Image = MyLibs.Graphics.GetImageFromClipboard(New Size With {.Width = 900, .Height = 517})

        If TempImage IsNot Nothing Then
            ' The earlier original is kept so it can be put back if the editor is cancelled.
            Dim PreviousOriginalImage As Image = MyData.Mods.CompanyLogo.OriginalImage.MyImage
            MyData.Mods.CompanyLogo.OriginalImage.SetImage(CType(TempImage.Clone(), Image))
            ' Any editor from an earlier image is disposed, so StartEditor builds a new one for
            ' the pasted picture.
            If MyEditor IsNot Nothing Then MyEditor.Dispose()
            MyEditor = Nothing
            StartEditor(TempImage, FPhotoEditor.EImageType.Other, MyData.Mods.CompanyLogo.OriginalImage)
            ' Cancelled: the previous original stays, and the next Edit starts a new editor.
            If MyEditor.Canceled Then
                MyData.Mods.CompanyLogo.OriginalImage.SetImage(PreviousOriginalImage)
                MyEditor.Dispose()
                MyEditor = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same flow as paste, except the loaded image object itself, not a clone, is stored as the
    ''' original and also handed to the editor.
    ''' </summary>
    Private Sub BLoadPhoto_Click(sender As Object, e As EventArgs) Handles BLoadPhoto.Click

        Dim TempImage As Image = MyLibs.Graphics.GetImageFromFileOpenDialog(New Size With {.Width = 900, .Height = 517}, False)

        If TempImage IsNot Nothing Then
            If MyEditor IsNot Nothing Then MyEditor.Dispose()
            MyEditor = Nothing
            Dim PreviousOriginalImage As Image = MyData.Mods.CompanyLogo.OriginalImage.MyImage
            MyData.Mods.CompanyLogo.OriginalImage.SetImage(TempImage)
            StartEditor(TempImage, FPhotoEditor.EImageType.Other, MyData.Mods.CompanyLogo.OriginalImage)
            ' Cancelled: the previous original stays, and the next Edit starts a new editor.
            If MyEditor.Canceled Then
                MyData.Mods.CompanyLogo.OriginalImage.SetImage(PreviousOriginalImage)
                MyEditor.Dispose()
                MyEditor = Nothing
            End If
        End If

    End Sub

    Private Sub BEditImage_Click(sender As Object, e As EventArgs) Handles BEditImage.Click

        BEditImage.Enabled = False

        ' When the original file exists under the mod path, the original is rebuilt from it as a
        ' JPG-typed image before editing.
        If ClassOriginalImage.DoesOriginalExist(MyData.Mods.CompanyLogo.Path, "Company Logo Original") Then
            MyData.Mods.CompanyLogo.OriginalImage = New ClassOriginalImage(MyData.Mods.CompanyLogo.Path, "Company Logo Original", ClassOriginalImage.EImageType.Jpg)
        End If

        ' The clone is only used when StartEditor has to build a new editor, because an existing
        ' editor ignores its arguments.
        Dim TempImage As Image = CType(PicLogo.Image.Clone, Image)

        StartEditor(TempImage, FPhotoEditor.EImageType.Other, MyData.Mods.CompanyLogo.OriginalImage)

        BEditImage.Enabled = True

    End Sub

    Private Sub BAdvancedMetallic_Click(sender As Object, e As EventArgs) Handles BAdvancedMetallic.Click

        ' The whole control is disabled while the metallic dialog is open and enabled again once
        ' it closes.
        Enabled = False

        Dim MetallicDialog As DMetallicPaintJob = New DMetallicPaintJob(MyData.Mods.CompanyLogo.MetallicData)
        MetallicDialog.ShowDialog(Me)
        MetallicDialog.Dispose()

        Enabled = True

    End Sub

    Private Sub BPackMod_Click(sender As Object, e As EventArgs) Handles BPackMod.Click

        BPackMod.Enabled = False

        ' Saving first means validation and packing use the values now on screen.
        SaveData()

        Dim TempString As String = MyModInfo.ValidateMod
        If TempString = "" Then

            Dim TempOk As Boolean = True

            If MyData.SCS.DoesModAlreadyExist(MyModInfo, MyData.SCS.CurrentGame) Then
                If MsgBox("A mod with this name already exists, do you want to replace it?", MsgBoxStyle.YesNo) = vbYes Then
                    TempOk = True
                Else
                    TempOk = False
                End If
            End If

            If TempOk Then

                Enabled = False
                MyLibs.General.SetWaitCursor()

                MyCode.Main.Mods.CompanyLogo.StartPacking(MyModInfo, MyData.SCS.CurrentGame, "")

                MyLibs.General.SetDefaultCursor()
                BPackMod.Enabled = True
                Enabled = True

                ' Pumps window messages until the working panel is hidden, and only then reads
                ' WorkCanceled to pick the closing message.
                While MyLibs.UI.WorkingPanelVisible
                    Application.DoEvents()
                End While

                If Not MyLibs.UI.WorkCanceled Then
                    MsgBox("Mod is now ready to activate in " & MyData.SCS.CurrentGame.ToString & ".")
                Else
                    MsgBox("Mod packing canceled.")
                End If

            End If

        Else
            MsgBox("Could not pack the mod as there is missing information:" + vbNewLine + TempString)
        End If

        ' Also reached when validation fails or the user declines to replace the existing mod, so
        ' the button and control are enabled again in every case.
        BPackMod.Enabled = True
        Enabled = True

    End Sub

    Private Sub BSave_Click(sender As Object, e As EventArgs) Handles BSave.Click

        BSave.Enabled = False
        SaveData()
        BSave.Enabled = True
        MsgBox("Saved.")

    End Sub

    ''' <summary>
    ''' Gathers seven fixed source files for the current game, then one more for each line of the
    ''' owned-trailers list resource. Dots in a line become underscores, so a line "a.b" adds the
    ''' file ending "_Company_Logo_Owned_Trailers_Def_a_b".
    ''' </summary>
    Private Sub BEditSourceFiles_Click(sender As Object, e As EventArgs) Handles BEditSourceFiles.Click

        Dim MySourceFiles As New List(Of ClassSourceFile)
        MySourceFiles.Add(MyLibs.SourceFiles.GetSourceFileByName(MyData.SCS.CurrentGame.ToString & "_Truck_Paintjob_Def"))
        MySourceFiles.Add(MyLibs.SourceFiles.GetSourceFileByName(MyData.SCS.CurrentGame.ToString & "_Company_Logo_Positions"))
        MySourceFiles.Add(MyLibs.SourceFiles.GetSourceFileByName(MyData.SCS.CurrentGame.ToString & "_Company_Logo_Owned_Trailer_Def_Paintjob"))
        MySourceFiles.Add(MyLibs.SourceFiles.GetSourceFileByName(MyData.SCS.CurrentGame.ToString & "_Company_Logo_Owned_Trailers_Def_List"))
        MySourceFiles.Add(MyLibs.SourceFiles.GetSourceFileByName(MyData.SCS.CurrentGame.ToString & "_Company_Logo_Owned_Trailer_Positions"))
        MySourceFiles.Add(MyLibs.SourceFiles.GetSourceFileByName(MyData.SCS.CurrentGame.ToString & "_Company_Logo_AI_Trailers_Def"))
        MySourceFiles.Add(MyLibs.SourceFiles.GetSourceFileByName(MyData.SCS.CurrentGame.ToString & "_Company_Logo_AI_Trailers_Locations"))
        Dim TempList As List(Of String) = MyLibs.SourceFiles.GetLinesDataSingle(CType(MyLibs.SourceFiles.GetResource(MyData.SCS.CurrentGame.ToString & "_Company_Logo_Owned_Trailers_Def_List"), String))
        For Each TempLine As String In TempList
            MySourceFiles.Add(MyLibs.SourceFiles.GetSourceFileByName(MyData.SCS.CurrentGame.ToString & "_Company_Logo_Owned_Trailers_Def_" & TempLine.Replace(".", "_")))
        Next

        Dim MyEditor As New FSourceFileEditor(MySourceFiles)
        MyEditor.ShowDialog(Me)
        MyEditor.Dispose()

    End Sub

    ''' <summary>
    ''' Each AI-trailer option, plus its frequency label, follows whether AI trailers are created.
    ''' </summary>
    Private Sub ChCreateAITrailers_CheckedChanged(sender As Object, e As EventArgs) Handles ChCreateAITrailers.CheckedChanged

        ChAITrailersHD.Enabled = ChCreateAITrailers.Checked
        ChAIRearLogo.Enabled = ChCreateAITrailers.Checked
        NumAITrailersMultiplier.Enabled = ChCreateAITrailers.Checked
        LAITrailersFrequency.Enabled = ChCreateAITrailers.Checked

    End Sub

    ''' <summary>
    ''' The owned-trailer metallic option only applies when a location other than "None" is
    ''' selected.
    ''' </summary>
    Private Sub ComboOwnedTrailerLocation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboOwnedTrailerLocation.SelectedIndexChanged

        If ComboOwnedTrailerLocation.SelectedItem.ToString = "None" Then
            ChOwnedTrailerMetallic.Enabled = False
        Else
            ChOwnedTrailerMetallic.Enabled = True
        End If

    End Sub

End Class
