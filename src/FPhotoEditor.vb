' A dialog that lets the user choose a crop region and tone adjustments for a photo, and produces
' an image scaled to a fixed output size. The constructor copies the photo (or the loaded image of
' a passed ClassOriginalImage) into SourceImage, picks OutputSize from the image type, and
' restores a saved crop rectangle and filter values. Clicking or dragging in PicOriginal recentres
' the crop, dragging in PicPreview pans it, and NumCrop enlarges it at the output aspect ratio;
' each change redraws through ShowPicture. On OK the settings go back into the original image and
' the zoom into Config, and callers then read Canceled and OutputImage.
Imports System.Drawing.Imaging

Public Class FPhotoEditor

    ''' <summary>
    ''' Stays True through the constructor and Load, so the geometry handlers don't write to Config
    ''' while RestoreSettings applies saved values.
    ''' </summary>
    Private Loading As Boolean = True
    ''' <summary>
    ''' Starts True so any close other than OK reports a cancel; only BOK_Click sets it False.
    ''' </summary>
    Public Canceled As Boolean = True

    ''' <summary>
    ''' Holds the working image and all crop and filter state; both the preview and OutputImage are
    ''' read from it.
    ''' </summary>
    Public SourceImage As New ClassCroppedImage

    ''' <summary>
    ''' When set, serves as the store for crop and filter settings through GetData and SetData.
    ''' </summary>
    Private OriginalImage As ClassOriginalImage = Nothing
    Private ImageType As EImageType

    ''' <summary>
    ''' Target pixel size, used as the smallest crop, as the base preview size and for the aspect
    ''' ratio.
    ''' </summary>
    Private OutputSize As New Size

    Public ReadOnly Property OutputImage() As Image
        Get
            ' Rebuilt from the current crop on every read; nothing is cached.
            Return SourceImage.CroppedImageToSize(OutputSize)
        End Get
    End Property

    Public ReadOnly Property PicZoom() As Single
        Get
            ' NumZoom is a percentage, so 300 gives 3.0.
            Return NumZoom.Value / 100
        End Get
    End Property

    Public ReadOnly Property OutputSizeRatio As Single
        Get
            ' Height over width, e.g. 162 / 276 ≈ 0.587 for ModImage; the division is
            ' floating-point, so a zero width yields Infinity or NaN rather than an exception.
            Return OutputSize.Height / OutputSize.Width
        End Get
    End Property

    Public Enum EImageType
        NotSet = -1
        Driver = 0
        ModImage = 1
        Other = 2
    End Enum


    Private Sub SetControlsValues()
        NumBrightness.Value = SourceImage.BrightnessValue
        NumContrast.Value = SourceImage.ContrastValue
        NumGamma.Value = SourceImage.GammaCorrectionValue
        NumHue.Value = SourceImage.HueValue
        NumSaturation.Value = SourceImage.SaturationValue
    End Sub

    ''' <summary>
    ''' Counts up from 0 to find the largest step by which the crop can grow (width + Count, height
    ''' + Count × ratio) and still fit in the source. For a 96x96 output on a 200x150 image the loop
    ''' stops at Count = 55 (96 + 55 &gt; 150), giving a maximum of 54. An output larger than the
    ''' image gives 0.
    ''' </summary>
    Private Sub SetCropMaximum()

        Dim OutputSizeRatio As Single = OutputSize.Height / OutputSize.Width

        If OutputSize.Width > 0 And OutputSize.Height > 0 Then

            Dim Count As Integer = 0

            ' CInt rounds to nearest here, whereas Int elsewhere in this form truncates.
            Do While OutputSize.Width + Count <= SourceImage.MyImage.Width And
                OutputSize.Height + CInt(Count * OutputSizeRatio) <= SourceImage.MyImage.Height

                Count += 1

            Loop

            NumCrop.Maximum = System.Math.Max(0, Count - 1)

        Else
            MyLibs.UI.ShowError("FPhotoEditor.SetCropMaximum: OutputSize Width or Height is Zero.")
        End If

    End Sub

    ''' <summary>
    ''' Maps a point in PicOriginal's client area to source pixels by the image-to-control scale; a
    ''' click at x = 150 in a 300-wide box over a 1200-wide image gives 600.
    ''' </summary>
    Private Sub SetNewCropPosition(TempX As Integer, TempY As Integer)
        SourceImage.SetNewCenterLocation(
            Int(TempX / PicOriginal.Width * SourceImage.MyImage.Width),
            Int(TempY / PicOriginal.Height * SourceImage.MyImage.Height),
            True)
        ShowPicture()
    End Sub

    ''' <summary>
    ''' Does nothing while there is no cropped image. Otherwise it draws the crop rectangle of the
    ''' filtered image, stretched to fill the preview.
    ''' </summary>
    Private Sub ShowPicture()
        If SourceImage.CroppedImage IsNot Nothing Then

            If PicPreview.Width > 1 And PicPreview.Height > 0 Then

                ' The old bitmap is disposed only after the new one is assigned, so the control
                ' never holds a disposed image.
                Dim OldPreview As Image = PicPreview.Image
                PicPreview.Image = New Bitmap(PicPreview.Width, PicPreview.Height, PixelFormat.Format32bppArgb)
                If OldPreview IsNot Nothing Then OldPreview.Dispose()

                Dim TempBmp As New Bitmap(SourceImage.FilteredImage)
                Dim TempGraphics As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(PicPreview.Image)

                MyLibs.Graphics.SetGraphicsQuality(TempGraphics)
                ' The source rectangle is the crop in image pixels; the destination is the whole
                ' preview, so the zoom comes from the control size alone.
                TempGraphics.DrawImage(TempBmp, New Rectangle(0, 0, PicPreview.Width, PicPreview.Height), SourceImage.Crop, GraphicsUnit.Pixel)
                TempGraphics.Dispose()
                TempBmp.Dispose()

                ' Refresh repaints at once, so the preview keeps up during drags.
                PicPreview.Refresh()

            Else
                ' A preview with no usable area ends the dialog.
                MyLibs.UI.ShowError("FPhotoEditor.ShowPicture: PicPreview Width or Height is Zero.")
                Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Stored values are "x,y" or "w,h" text. Val reads the leading number, and the text after the
    ''' first comma gives the second, so "120,80" becomes (120, 80). With no comma, IndexOf returns
    ''' -1 and both parts read the same number. Empty strings keep the defaults.
    ''' </summary>
    Private Sub RestoreSettings()

        Dim TempString As String

        ' Manual start position lets the stored Location take effect.
        StartPosition = FormStartPosition.Manual

        TempString = Config.GetData("FPhotoEditor.Location", "")
        If TempString <> "" Then Location = New Point(Val(TempString), Val(TempString.Substring(TempString.IndexOf(",") + 1)))

        TempString = Config.GetData("FPhotoEditor.Size", "")
        If TempString <> "" Then Size = New Point(Val(TempString), Val(TempString.Substring(TempString.IndexOf(",") + 1)))

        TempString = Config.GetData("FPhotoEditor.WindowState", "")
        If TempString <> "" Then WindowState = Val(TempString)

    End Sub

    ''' <summary>
    ''' The order is required: the image must be set before the type switch, because PicOriginal's
    ''' height and the crop maximum depend on it. The saved crop comes after SetCropMaximum, so
    ''' NumCrop already has its range when its value is restored.
    ''' </summary>
    Sub New(TempPhoto As Image, TempImageType As EImageType, ByRef TempOriginalImage As ClassOriginalImage,
            Optional TempOutputSize As Size = Nothing)
        InitializeComponent()

        Loading = True

        Me.SourceImage.MyImage = TempPhoto.Clone
        Me.ImageType = TempImageType

        PicOriginal.Image = TempPhoto.Clone
        Me.OriginalImage = TempOriginalImage

        If OriginalImage IsNot Nothing Then
            ' Loads the original image only if it is not already loaded.
            If OriginalImage.MyImage Is Nothing Then
                OriginalImage.Load()
            End If

            SourceImage.MyImage = OriginalImage.MyImage.Clone

            LImageSize.Text = "Size: " + SourceImage.MyImage.Size.Width.ToString + "x" + SourceImage.MyImage.Size.Height.ToString

        End If

        ' Default contrast; replaced by the stored value when an original image is given.
        Me.SourceImage.ContrastValue = 5
        Me.SourceImage.ApplyContrast = True

        Select Case Me.ImageType

            Case EImageType.Driver

                Me.OutputSize = New Size(96, 96)
                Me.PicPreview.Size = New Size(OutputSize.Width, OutputSize.Height)

                Me.SourceImage.AnimateCrop = True
                ' Gives PicOriginal the image's aspect at its current width (1200x800 in a
                ' 300-wide box → 200 high), so the mapping in SetNewCropPosition scales x and y
                ' alike.
                PicOriginal.Height = Int(SourceImage.MyImage.Height / SourceImage.MyImage.Width * PicOriginal.Width)

                PicOriginal.Image = SourceImage.AnimatedCrop

                ' Starts at the top-left, exactly the output size, matching NumCrop = 0.
                Me.SourceImage.Crop = New Rectangle(0, 0, OutputSize.Width, OutputSize.Height)
                SetCropMaximum()

                ' Driver starts at 300%; FPhotoEditor_Load may replace this with the saved zoom.
                NumZoom.Value = 300

                TimerCrop.Enabled = True

            Case EImageType.ModImage

                Me.OutputSize = New Size(276, 162)
                Me.PicPreview.Size = New Size(OutputSize.Width, OutputSize.Height)

                Me.SourceImage.AnimateCrop = True
                PicOriginal.Height = Int(SourceImage.MyImage.Height / SourceImage.MyImage.Width * PicOriginal.Width)

                PicOriginal.Image = SourceImage.AnimatedCrop

                Me.SourceImage.Crop = New Rectangle(0, 0, OutputSize.Width, OutputSize.Height)
                SetCropMaximum()

                TimerCrop.Enabled = True

            Case EImageType.Other

                ' If the caller omits TempOutputSize it is a 0x0 Size, and SetCropMaximum reports
                ' an error.
                Me.OutputSize = TempOutputSize
                Me.PicPreview.Size = New Size(OutputSize.Width, OutputSize.Height)

                Me.SourceImage.AnimateCrop = True
                PicOriginal.Height = Int(SourceImage.MyImage.Height / SourceImage.MyImage.Width * PicOriginal.Width)

                PicOriginal.Image = SourceImage.AnimatedCrop

                Me.SourceImage.Crop = New Rectangle(0, 0, OutputSize.Width, OutputSize.Height)
                SetCropMaximum()

                TimerCrop.Enabled = True

        End Select

        If OriginalImage IsNot Nothing Then

            ' The text is "x,y,w,h" as written by BOK_Click; Val turns non-numeric parts into 0.
            Dim TempString As String = OriginalImage.GetData("CropRectangle")
            Dim TempArray() As String

            If TempString <> "" Then
                TempArray = TempString.Split(",")
                Me.SourceImage.Crop = New Rectangle(Val(TempArray(0)), Val(TempArray(1)), Val(TempArray(2)), Val(TempArray(3)))
            End If

            ' Derives the crop step from the stored width. A value outside NumCrop's range makes
            ' the setter throw. The catch then resets to 0, or calls the handler directly when the
            ' value is already 0, because assigning an unchanged value raises no ValueChanged.
            ' Either way NumCrop_ValueChanged rebuilds the crop size from OutputSize.
            Try : NumCrop.Value = Me.SourceImage.Crop.Width - OutputSize.Width
            Catch ex As Exception : If NumCrop.Value = 0 Then NumCrop_ValueChanged(NumCrop, EventArgs.Empty) Else NumCrop.Value = 0
            End Try


            SourceImage.ContrastValue = Val(OriginalImage.GetData("ContrastValue"))
            SourceImage.BrightnessValue = Val(OriginalImage.GetData("BrightnessValue"))
            SourceImage.GammaCorrectionValue = Val(OriginalImage.GetData("GammaCorrectionValue"))
            SourceImage.HueValue = Val(OriginalImage.GetData("HueValue"))
            SourceImage.SaturationValue = Val(OriginalImage.GetData("SaturationValue"))

            ' 1 is the value NumGamma_ValueChanged treats as "no correction".
            If SourceImage.GammaCorrectionValue = 0 Then SourceImage.GammaCorrectionValue = 1

            ' Each changed control value raises its handler, which stores the value in SourceImage
            ' and redraws.
            SetControlsValues()

        End If

    End Sub

    Private Sub FPhotoEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Loading = True

        ' The zoom is kept per image type, e.g. "FImageEditor.Driver.Zoom"; setting NumZoom
        ' resizes the preview through its handler.
        Dim TempString As String = Config.GetData("FImageEditor." & ImageType.ToString() & ".Zoom", "")
        If TempString <> "" Then NumZoom.Value = Val(TempString)

        RestoreSettings()

        ShowPicture()

        Loading = False

    End Sub

    Private Sub FPhotoEditor_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        If SourceImage IsNot Nothing Then
            ' The crop outline animates only while the form is shown.
            Me.SourceImage.AnimateCrop = Me.Visible
        End If

    End Sub

    Private Sub FPhotoEditor_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If SourceImage IsNot Nothing Then Me.SourceImage.AnimateCrop = False

    End Sub

    Private Sub FPhotoEditor_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged

        ' Minimized is never stored, so the form reopens normal or maximized.
        If Config IsNot Nothing And Me.WindowState <> FormWindowState.Minimized And Loading = False Then
            Config.SetData("FPhotoEditor.WindowState", Me.WindowState)
        End If

    End Sub

    Private Sub FPhotoEditor_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd

        ' Saved only in Normal state, so maximized bounds never become the stored size.
        If Me.WindowState = FormWindowState.Normal And Config IsNot Nothing And Loading = False Then
            Config.SetData("FPhotoEditor.Size", Me.Size.Width & "," & Me.Size.Height)
        End If

    End Sub

    Private Sub FPhotoEditor_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged

        ' Same Normal-only rule as the size, so a maximized position is not stored.
        If Me.WindowState = FormWindowState.Normal And Config IsNot Nothing And Loading = False Then
            Config.SetData("FPhotoEditor.Location", Me.Location.X & "," & Me.Location.Y)
        End If

    End Sub

    Private Sub NumZoom_ValueChanged(sender As Object, e As EventArgs) Handles NumZoom.ValueChanged

        If SourceImage.MyImage IsNot Nothing Then

            Dim TempZoom As Single = NumZoom.Value / 100

            ' The preview is the output size times the zoom: 276x162 at 150% gives 414x243.
            PicPreview.Size = New Size(Int(OutputSize.Width * TempZoom), Int(OutputSize.Height * TempZoom))

            ShowPicture()

        End If

    End Sub

    Private Sub PicOriginal_MouseDown(sender As Object, e As MouseEventArgs) Handles PicOriginal.MouseDown

        SetNewCropPosition(e.X, e.Y)

        ' Lets pending paints run so PicPreview updates while the mouse is held.
        Application.DoEvents()

    End Sub

    Private Sub PicOriginal_MouseMove(sender As Object, e As MouseEventArgs) Handles PicOriginal.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then
            SetNewCropPosition(e.X, e.Y)
            Application.DoEvents()
        End If

    End Sub

    Private Sub TimerCrop_Tick(sender As Object, e As EventArgs) Handles TimerCrop.Tick

        ' Every 25 ms tick swaps in the current frame of the animated crop outline. The crop makes
        ' a new frame on each of its ticks, so the frame replaced here is disposed.
        Dim OldFrame As Image = PicOriginal.Image
        PicOriginal.Image = SourceImage.AnimatedCrop
        If OldFrame IsNot Nothing AndAlso OldFrame IsNot PicOriginal.Image Then OldFrame.Dispose()

    End Sub

    ''' <summary>
    ''' A value of 0 only switches the filter off; ContrastValue keeps its last non-zero value.
    ''' </summary>
    Private Sub NumContrast_ValueChanged(sender As Object, e As EventArgs) Handles NumContrast.ValueChanged

        If NumContrast.Value = 0 Then
            SourceImage.ApplyContrast = False
        Else
            SourceImage.ContrastValue = NumContrast.Value
            SourceImage.ApplyContrast = True
        End If

        ShowPicture()

    End Sub

    ''' <summary>
    ''' For gamma, 1 is the neutral value that turns correction off.
    ''' </summary>
    Private Sub NumGamma_ValueChanged(sender As Object, e As EventArgs) Handles NumGamma.ValueChanged

        If NumGamma.Value = 1 Then
            SourceImage.ApplyGammaCorrection = False
        Else
            SourceImage.GammaCorrectionValue = NumGamma.Value
            SourceImage.ApplyGammaCorrection = True
        End If

        ShowPicture()

    End Sub

    ''' <summary>
    ''' As with contrast, 0 disables the filter without overwriting BrightnessValue.
    ''' </summary>
    Private Sub NumBrightness_ValueChanged(sender As Object, e As EventArgs) Handles NumBrightness.ValueChanged

        If NumBrightness.Value = 0 Then
            SourceImage.ApplyBrightness = False
        Else
            SourceImage.BrightnessValue = NumBrightness.Value
            SourceImage.ApplyBrightness = True
        End If

        ShowPicture()

    End Sub

    Private Sub NumSaturation_ValueChanged(sender As Object, e As EventArgs) Handles NumSaturation.ValueChanged

        ' As with contrast, 0 disables the filter without overwriting SaturationValue.
        If NumSaturation.Value = 0 Then
            SourceImage.ApplySaturation = False
        Else
            SourceImage.SaturationValue = NumSaturation.Value
            SourceImage.ApplySaturation = True
        End If

        ShowPicture()

    End Sub

    Private Sub NumCrop_ValueChanged(sender As Object, e As EventArgs) Handles NumCrop.ValueChanged

        ' Width grows by Value and height by Value × ratio, keeping the output aspect: for
        ' ModImage, 100 gives 376 by about 220.69, which becomes 221 on conversion. The top-left
        ' corner is kept, so growth extends right and down before the centre is passed on.
        SourceImage.Crop = New Rectangle(
            SourceImage.Crop.X,
            SourceImage.Crop.Y,
            OutputSize.Width + NumCrop.Value,
            OutputSize.Height + NumCrop.Value * OutputSizeRatio)

        SourceImage.SetNewCenterLocation(
            SourceImage.Crop.X + SourceImage.Crop.Width / 2,
            SourceImage.Crop.Y + SourceImage.Crop.Height / 2,
            True)

        ShowPicture()

    End Sub

    ''' <summary>
    ''' Mouse point and crop corner at the start of a preview drag; moves are offset from these
    ''' rather than from the previous event, so rounding does not build up.
    ''' </summary>
    Dim DragStart As Point
    Dim PicOrigin As New Point(0, 0)

    Private Sub PicPreview_MouseDown(sender As Object, e As MouseEventArgs) Handles PicPreview.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Left Then
            DragStart = e.Location
            PicOrigin = New Point(SourceImage.Crop.X, SourceImage.Crop.Y)
        End If

    End Sub

    Private Sub PicPreview_MouseMove(sender As Object, e As MouseEventArgs) Handles PicPreview.MouseMove

        If e.Button = MouseButtons.Left Then

            ' Turns the mouse delta in preview pixels into source pixels. Dragging left moves the
            ' crop right. With a crop width of 192, output 96 and zoom 3, a 30-pixel drag moves it
            ' 30 / 96 × 192 / 3 = 20 source pixels.
            SourceImage.Crop = New Rectangle(
                PicOrigin.X + (DragStart.X - e.X) / OutputSize.Width * SourceImage.Crop.Width / PicZoom,
                PicOrigin.Y + (DragStart.Y - e.Y) / OutputSize.Height * SourceImage.Crop.Height / PicZoom,
                SourceImage.Crop.Width,
                SourceImage.Crop.Height)

            SourceImage.SetNewCenterLocation(
                Int(SourceImage.Crop.X + SourceImage.Crop.Width / 2),
                Int(SourceImage.Crop.Y + SourceImage.Crop.Height / 2),
                True)

            ShowPicture()

        End If

    End Sub

    Private Sub PicPreview_MouseUp(sender As Object, e As MouseEventArgs) Handles PicPreview.MouseUp

        If e.Button = MouseButtons.Left Then

            ' The release point is applied once more, so the final crop matches where the button
            ' was let go.
            SourceImage.Crop = New Rectangle(
                PicOrigin.X + (DragStart.X - e.X) / OutputSize.Width * SourceImage.Crop.Width / PicZoom,
                PicOrigin.Y + (DragStart.Y - e.Y) / OutputSize.Height * SourceImage.Crop.Height / PicZoom,
                SourceImage.Crop.Width,
                SourceImage.Crop.Height)

            SourceImage.SetNewCenterLocation(
                Int(SourceImage.Crop.X + SourceImage.Crop.Width / 2),
                Int(SourceImage.Crop.Y + SourceImage.Crop.Height / 2),
                True)

            ShowPicture()

        End If

    End Sub

    Private Sub BOK_Click(sender As Object, e As EventArgs) Handles BOK.Click

        BOK.Enabled = False

        Canceled = False
        ' The zoom is saved even when there is no original image.
        Config.SetData("FImageEditor." & ImageType.ToString() & ".Zoom", NumZoom.Value.ToString)

        If OriginalImage IsNot Nothing Then

            ' Written as "x,y,w,h", the format the constructor splits on commas.
            OriginalImage.SetData("CropRectangle",
                                  Me.SourceImage.Crop.X.ToString & "," & Me.SourceImage.Crop.Y.ToString & "," &
                                  Me.SourceImage.Crop.Width.ToString & "," & Me.SourceImage.Crop.Height.ToString)

            OriginalImage.SetData("ContrastValue", NumContrast.Value.ToString)
            OriginalImage.SetData("BrightnessValue", NumBrightness.Value.ToString)
            OriginalImage.SetData("GammaCorrectionValue", NumGamma.Value.ToString)
            OriginalImage.SetData("HueValue", NumHue.Value.ToString)
            OriginalImage.SetData("SaturationValue", NumSaturation.Value.ToString)

        End If

        BOK.Enabled = True

        Me.DialogResult = DialogResult.OK
        Close()

    End Sub

    Private Sub BCancel_Click(sender As Object, e As EventArgs) Handles BCancel.Click

        ' Set again explicitly, though it already defaults to True.
        Canceled = True
        Me.DialogResult = DialogResult.Cancel
        Close()

    End Sub

    Private Sub PicOriginal_SizeChanged(sender As Object, e As EventArgs) Handles PicOriginal.SizeChanged

        If SourceImage.MyImage IsNot Nothing Then
            ' Keeps PicOriginal's aspect equal to the image's whenever its width changes. The
            ' nested SizeChanged computes the same height, so it stops there.
            PicOriginal.Height = Int(SourceImage.MyImage.Height() / SourceImage.MyImage.Width() * PicOriginal.Width)
        End If

    End Sub

End Class
