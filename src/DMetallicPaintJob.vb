''' <summary>
''' A dialog for editing the metallic paint settings held in the ClassSCSDataMetallicPaint object
''' passed to the constructor. Load copies that object's numbers and flake image into the controls,
''' builds two color pickers and then clears Loading, so later focus and value events show a preview
''' image for the active setting. OK writes the picker colors, the numbers (PRO license only) and
''' the working flake image back to the object and calls Save, while Cancel only closes.
''' MyFlakeImage starts as the object's own image, and the disposal code never disposes that shared
''' image.
''' </summary>
Public Class DMetallicPaintJob

    ''' <summary>
    ''' Stays True until Load has filled the controls, so the ValueChanged events raised by ShowData
    ''' skip ShowPicture, and SetData does nothing before then.
    ''' </summary>
    Private Loading As Boolean = True
    Private MetallicData As ClassSCSDataMetallicPaint = Nothing
    Private MyFlakeImage As Image = Nothing
    ''' <summary>
    ''' SetData reads the entries by the keys "flip_color" and "flake_color", so renaming a key here
    ''' throws KeyNotFoundException there.
    ''' </summary>
    Private MyPickers As Dictionary(Of String, MyControlColorPicker) = New Dictionary(Of String, MyControlColorPicker)
    ''' <summary>
    ''' Clicking Reset moves focus to the button, so selecting this field again raises its GotFocus
    ''' handler, which redraws its preview.
    ''' </summary>
    Private LastSelectedItem As NumericUpDown = Nothing

    Private Sub ShowPicture(TempPrefix As String, TempValue As Double)
        If Loading Then
            Return
        End If

        ' Gets the resources whose names start with the prefix, each paired with a number, and
        ' picks the key chosen for the field's current value.
        Dim Resources As Dictionary(Of String, Double) = MyLibs.SourceFiles.GetResourceNamesAndValues(TempPrefix)
        Dim Key As String = MyLibs.General.GetClosestValueKey(Resources, TempValue)
        Dim Temp As Image = MyLibs.SourceFiles.GetResource(Key)

        ' When no image is found, the previous preview stays on screen.
        If Not Temp Is Nothing Then
            PicPreview.Image = Temp
        End If
    End Sub

    Private Sub SetData()
        If Loading Then
            Return
        End If

        ' Colors are written whatever the license, which matches the FREE notice shown in Load.
        MetallicData.FlakeColor = MyPickers("flake_color").PickedColor
        MetallicData.MetallicColor = MyPickers("flip_color").PickedColor

        ' Without PRO, the object keeps its stored numbers and the notice appears on every OK.
        If MyData.Config.SoftwareLicense = ClassConfig.ESoftwareLicense.PRO Then
            MetallicData.FlipStrength = NumFlipStrength.Value
            MetallicData.FlakeScale = NumFlakeScale.Value
            MetallicData.FlakeShininess = NumFlakeShininess.Value
            MetallicData.FlakeDensity = NumFlakeDensity.Value
            MetallicData.FlakeRolloff = NumFlakeRolloff.Value
        Else
            MyLibs.License.ShowOnlyAvailableInPro()
        End If

        ' The image is written whatever the license, and it is Nothing after Remove Flake.
        MetallicData.FlakeImage = MyFlakeImage

        MetallicData.Save()
    End Sub

    Private Sub ShowData()
        ' Each stored value must lie within the field's Minimum and Maximum, or NumericUpDown
        ' throws ArgumentOutOfRangeException.
        NumFlipStrength.Value = MetallicData.FlipStrength
        NumFlakeScale.Value = MetallicData.FlakeScale
        NumFlakeShininess.Value = MetallicData.FlakeShininess
        NumFlakeDensity.Value = MetallicData.FlakeDensity
        NumFlakeRolloff.Value = MetallicData.FlakeRolloff
        ' Shows the data object's own image, which is why the dispose code compares images against
        ' MetallicData.FlakeImage.
        PicFlake.Image = MetallicData.FlakeImage
    End Sub

    Private Sub CreateAndAddPickers()
        MyPickers = New Dictionary(Of String, MyControlColorPicker)

        ' Clearing first keeps repeated calls from stacking duplicate pickers.
        PanelColorPickers.Controls.Clear()

        MyPickers.Add("flip_color", New MyControlColorPicker("Default Metallic color", MyData.Mods.CompanyLogo.MetallicData.MetallicColor, ClassSCSDataMetallicPaint.DefaultValueMetallicColor) With {
            .Dock = DockStyle.Top
            })
        MyPickers.Add("flake_color", New MyControlColorPicker("Default Metallic Flake color", MyData.Mods.CompanyLogo.MetallicData.FlakeColor, ClassSCSDataMetallicPaint.DefaultValueFlakeColor) With {
            .Dock = DockStyle.Top
            })

        ' With DockStyle.Top the control added last docks topmost, so the flip picker appears
        ' above the flake picker.
        PanelColorPickers.Controls.Add(MyPickers("flake_color"))
        PanelColorPickers.Controls.Add(MyPickers("flip_color"))
    End Sub

    Public Sub New(ByRef TempMetallicData As ClassSCSDataMetallicPaint)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MetallicData = TempMetallicData
        ' This is the same Image object, not a copy, so it must not be disposed while the data
        ' object still uses it.
        MyFlakeImage = TempMetallicData.FlakeImage

    End Sub

    Private Sub DAdvancedMetallic_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ShowData()
        CreateAndAddPickers()

        Loading = False
        ' Runs after Loading is cleared so that the focus handler's ShowPicture call is not
        ' ignored.
        NumFlipStrength.Select()

        If MyData.Config.SoftwareLicense = ClassConfig.ESoftwareLicense.FREE Then
            MsgBox("Changes to the metallic settings are not saved in this software edition (FREE) except for the colors.")
        End If
    End Sub

    Private Sub NumFlipStrength_GotFocus(sender As Object, e As EventArgs) Handles NumFlipStrength.GotFocus
        ShowPicture("metallicflipstrength_", NumFlipStrength.Value)
        LastSelectedItem = sender
    End Sub

    Private Sub NumFlipStrength_ValueChanged(sender As Object, e As EventArgs) Handles NumFlipStrength.ValueChanged
        ShowPicture("metallicflipstrength_", NumFlipStrength.Value)
    End Sub

    Private Sub NumFlakeScale_GotFocus(sender As Object, e As EventArgs) Handles NumFlakeScale.GotFocus
        ShowPicture("metallicflakescale_", NumFlakeScale.Value)
        LastSelectedItem = sender
    End Sub

    Private Sub NumFlakeScale_ValueChanged(sender As Object, e As EventArgs) Handles NumFlakeScale.ValueChanged
        ShowPicture("metallicflakescale_", NumFlakeScale.Value)
    End Sub

    Private Sub NumFlakeShininess_GotFocus(sender As Object, e As EventArgs) Handles NumFlakeShininess.GotFocus
        ShowPicture("metallicflakeshininess_", NumFlakeShininess.Value)
        LastSelectedItem = sender
    End Sub

    Private Sub NumFlakeShininess_ValueChanged(sender As Object, e As EventArgs) Handles NumFlakeShininess.ValueChanged
        ShowPicture("metallicflakeshininess_", NumFlakeShininess.Value)
    End Sub

    Private Sub NumFlakeDensity_GotFocus(sender As Object, e As EventArgs) Handles NumFlakeDensity.GotFocus
        ShowPicture("metallicflakedensity_", NumFlakeDensity.Value)
        LastSelectedItem = sender
    End Sub

    Private Sub NumFlakeDensity_ValueChanged(sender As Object, e As EventArgs) Handles NumFlakeDensity.ValueChanged
        ShowPicture("metallicflakedensity_", NumFlakeDensity.Value)
    End Sub

    Private Sub NumFlakeRolloff_GotFocus(sender As Object, e As EventArgs) Handles NumFlakeRolloff.GotFocus
        ShowPicture("metallicflakerolloff_", NumFlakeRolloff.Value)
        LastSelectedItem = sender
    End Sub

    Private Sub NumFlakeRolloff_ValueChanged(sender As Object, e As EventArgs) Handles NumFlakeRolloff.ValueChanged
        ShowPicture("metallicflakerolloff_", NumFlakeRolloff.Value)
    End Sub

    Private Sub BReset_Click(sender As Object, e As EventArgs) Handles BReset.Click
        ' Changes the data object at once, so the reset stays in memory even after Cancel,
        ' although only OK calls Save.
        MetallicData.ResetToDefaultValues()

        ' Suppresses preview swaps while five fields change in turn.
        Loading = True
        ShowData()
        Loading = False

        If Not LastSelectedItem Is Nothing Then
            LastSelectedItem.Select()
        End If
    End Sub

    Private Sub BRemoveFlake_Click(sender As Object, e As EventArgs) Handles BRemoveFlake.Click
        If Not MyFlakeImage Is Nothing Then
            ' Only a loaded copy is disposed, never the data object's image.
            If Not MyFlakeImage Is MetallicData.FlakeImage Then
                MyFlakeImage.Dispose()
            End If
            MyFlakeImage = Nothing
            PicFlake.Image = Nothing
        End If
    End Sub

    Private Sub BLoadFlake_Click(sender As Object, e As EventArgs) Handles BLoadFlake.Click
        If MyData.Config.SoftwareLicense = ClassConfig.ESoftwareLicense.PRO Then
            ' Returns an image sized 128 by 128 from a file chosen in a dialog, and Nothing leaves
            ' everything unchanged.
            Dim Temp As Image = MyLibs.Graphics.GetImageFromFileOpenDialog(New Size(128, 128), True)

            If Not Temp Is Nothing Then
                If Not MyFlakeImage Is Nothing AndAlso Not MyFlakeImage Is MetallicData.FlakeImage Then
                    MyFlakeImage.Dispose()
                End If
                Dim OldPreview As Image = PicFlake.Image
                ' The working image and the preview are separate clones, so disposing one never
                ' breaks the other.
                MyFlakeImage = Temp.Clone
                Temp.Dispose()
                Temp = Nothing

                PicFlake.Image = MyFlakeImage.Clone
                ' The old preview is disposed only after the PictureBox holds the new image, so it
                ' never paints a disposed one.
                If Not OldPreview Is Nothing AndAlso Not OldPreview Is MetallicData.FlakeImage Then
                    OldPreview.Dispose()
                End If
            End If
        Else
            MyLibs.License.ShowOnlyAvailableInPro()
        End If
    End Sub

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ' SetData must run before closing, and Loading is already False here, so it writes and
        ' saves.
        SetData()
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
