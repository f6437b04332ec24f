''' <summary>
''' Holds a source image converted to 32bpp ARGB and applies an optional chain of AForge colour
''' filters (hue, saturation, brightness, contrast, then gamma). From it the class returns the whole
''' filtered image, the filtered Crop area, or that crop resampled to a given size. Every filter
''' setter and the MyImage setter discard the cached full filtered result, so FilteredImage rebuilds
''' it on its next call. The crop paths rerun the filters on each call and do not use that cache.
''' Crop is a public rectangle in source pixels that SetNewCenterLocation moves. While AnimateCrop
''' is on, a timer rebuilds AnimatedCrop each tick, with the crop area overlaid in a grey that
''' pulses between black and white.
''' </summary>
Public Class ClassCroppedImage

    ''' <summary>
    ''' Rectangle in source-image pixels to crop and highlight; while its width is zero or less,
    ''' CroppedImage returns Nothing.
    ''' </summary>
    Public Crop As Rectangle = Nothing
    ''' <summary>
    ''' Alpha of the overlay painted over the crop area, out of 255, so the image beneath still
    ''' shows through the highlight.
    ''' </summary>
    Private Const CropAlpha As Integer = 175
    ''' <summary>
    ''' Latest highlight frame built by the timer; it stays Nothing until the first tick after
    ''' AnimateCrop is turned on.
    ''' </summary>
    Public AnimatedCrop As Image = Nothing
    ''' <summary>
    ''' Ticks only while AnimateCrop is True, and its interval is also the per-tick colour step in
    ''' ShowAnimatedCrop.
    ''' </summary>
    Private WithEvents MyTimer As New Timer() With {.Enabled = False, .Interval = 75}
    ''' <summary>
    ''' Current grey level of the crop overlay, held within 0 to 255 by the tick handler.
    ''' </summary>
    Private CropAnimColor As Integer = 0
    ''' <summary>
    ''' Either +1 or -1; flips each time the grey level reaches an end of its range.
    ''' </summary>
    Private CropAnimDirection As Integer = 1

    ''' <summary>
    ''' Cache of the last full filtered result; only clones of it leave the class, so disposing it
    ''' never touches an image a caller holds.
    ''' </summary>
    Private MemorizedFilteredImage As Image = Nothing
    Private _ContrastValue As Integer = 0
    Private _ApplyContrast As Boolean = False
    Private _BrightnessValue As Integer = 0
    Private _ApplyBrightness As Boolean
    Private _GammaCorrectionValue As Single = 0
    Private _ApplyGammaCorrection As Boolean = False
    Private _HueValue As Integer = 0
    Private _ApplyHue As Boolean = False
    Private _SaturationValue As Single = 0
    Private _ApplySaturation As Boolean = False
    Private _MyImage As Image
    ''' <summary>
    ''' Each value and Apply flag below clears the cache when set, even when the new value equals
    ''' the old one.
    ''' </summary>
    Public Property ContrastValue As Integer
        Get
            ContrastValue = _ContrastValue
        End Get
        Set(value As Integer)
            _ContrastValue = value

            ClearMemorizedFilteredImage()
        End Set
    End Property
    Public Property ApplyContrast As Boolean
        Get
            ApplyContrast = _ApplyContrast
        End Get
        Set(value As Boolean)
            _ApplyContrast = value

            ClearMemorizedFilteredImage()
        End Set
    End Property
    Public Property BrightnessValue As Integer
        Get
            BrightnessValue = _BrightnessValue
        End Get
        Set(value As Integer)
            _BrightnessValue = value

            ClearMemorizedFilteredImage()
        End Set
    End Property
    Public Property ApplyBrightness As Boolean
        Get
            ApplyBrightness = _ApplyBrightness
        End Get
        Set(value As Boolean)
            _ApplyBrightness = value

            ClearMemorizedFilteredImage()
        End Set
    End Property
    Public Property GammaCorrectionValue As Single
        Get
            GammaCorrectionValue = _GammaCorrectionValue
        End Get
        Set(value As Single)
            _GammaCorrectionValue = value

            ClearMemorizedFilteredImage()
        End Set
    End Property
    Public Property ApplyGammaCorrection As Boolean
        Get
            ApplyGammaCorrection = _ApplyGammaCorrection
        End Get
        Set(value As Boolean)
            _ApplyGammaCorrection = value

            ClearMemorizedFilteredImage()
        End Set
    End Property
    Public Property HueValue As Integer
        Get
            HueValue = _HueValue
        End Get
        Set(value As Integer)
            _HueValue = value

            ClearMemorizedFilteredImage()
        End Set
    End Property
    Public Property ApplyHue As Boolean
        Get
            ApplyHue = _ApplyHue
        End Get
        Set(value As Boolean)
            _ApplyHue = value

            ClearMemorizedFilteredImage()
        End Set
    End Property
    Public Property SaturationValue As Single
        Get
            SaturationValue = _SaturationValue
        End Get
        Set(value As Single)
            _SaturationValue = value

            ClearMemorizedFilteredImage()
        End Set
    End Property
    Public Property ApplySaturation As Boolean
        Get
            ApplySaturation = _ApplySaturation
        End Get
        Set(value As Boolean)
            _ApplySaturation = value

            ClearMemorizedFilteredImage()
        End Set
    End Property


    Public Property MyImage As Image
        Get
            MyImage = _MyImage
        End Get
        Set(value As Image)
            ' Storing the image as 32bpp ARGB gives every filter and draw below the same starting
            ' pixel format, and clearing the cache stops FilteredImage returning the previous
            ' picture.
            _MyImage = MyLibs.Graphics.ConvertPixelFormat(value, Imaging.PixelFormat.Format32bppArgb)

            ClearMemorizedFilteredImage()
        End Set
    End Property
    Public ReadOnly Property CroppedImage As Image
        Get
            CroppedImage = GetCroppedImage()
        End Get
    End Property
    Public ReadOnly Property CroppedImageToSize(TempSize As Size) As Image
        Get
            CroppedImageToSize = GetCroppedImageToSize(TempSize)
        End Get
    End Property
    Private _AnimateCrop As Boolean
    Public Property AnimateCrop As Boolean
        Get
            AnimateCrop = _AnimateCrop

        End Get
        Set(value As Boolean)
            _AnimateCrop = value

            ' Starting or stopping the timer is the only side effect; switching off leaves the
            ' last AnimatedCrop frame in place.
            MyTimer.Enabled = value
        End Set
    End Property

    Private Sub ClearMemorizedFilteredImage()
        If MemorizedFilteredImage IsNot Nothing Then MemorizedFilteredImage.Dispose()
        MemorizedFilteredImage = Nothing
    End Sub
    ''' <summary>
    ''' Called after each filter step. It disposes the intermediate image that the step replaced,
    ''' unless the step returned the same object or that intermediate is MyImage, then moves
    ''' PreviousImage forward. With hue and contrast on, the hue output is disposed once contrast
    ''' has made its own image; MyImage is never disposed.
    ''' </summary>
    Private Sub DisposeReplacedImage(ByRef PreviousImage As Image, CurrentImage As Image)
        If PreviousImage IsNot CurrentImage AndAlso PreviousImage IsNot MyImage Then PreviousImage.Dispose()
        PreviousImage = CurrentImage
    End Sub
    ''' <summary>
    ''' Returns the full image with the enabled filters applied, or Nothing when no image is set.
    ''' The first call after any change runs the chain and keeps a clone, and later calls hand out
    ''' fresh clones of that cache, each owned by the caller.
    ''' </summary>
    Public Function FilteredImage() As Image
        FilteredImage = Nothing

        If MyImage IsNot Nothing Then
            If MemorizedFilteredImage Is Nothing Then
                FilteredImage = New Bitmap(MyImage.Width, MyImage.Height)

                ' Each filter takes TempImage ByRef and swaps in its own output, so after the
                ' chain TempImage is either MyImage, when nothing changed, or the last filter's
                ' result.
                Dim TempImage As Image = MyImage


                Dim PreviousImage As Image = TempImage
                If ApplyHue Then Hue(TempImage) : DisposeReplacedImage(PreviousImage, TempImage)
                If ApplySaturation Then Saturation(TempImage) : DisposeReplacedImage(PreviousImage, TempImage)

                If ApplyBrightness Then Brightness(TempImage) : DisposeReplacedImage(PreviousImage, TempImage)
                If ApplyContrast Then Contrast(TempImage) : DisposeReplacedImage(PreviousImage, TempImage)

                If ApplyGammaCorrection Then GammaCorrection(TempImage) : DisposeReplacedImage(PreviousImage, TempImage)

                Dim TempBmp As New Bitmap(TempImage)
                ' Only the chain's own output is disposed here, because MyImage stays owned by the
                ' class.
                If TempImage IsNot MyImage Then TempImage.Dispose()
                Dim TempG As Graphics = System.Drawing.Graphics.FromImage(FilteredImage)
                MyLibs.Graphics.SetGraphicsQuality(TempG)
                ' The first pass lays a copy shifted 2 pixels up and left under the exact second
                ' pass. Any edge pixel that the second draw leaves partly transparent therefore
                ' picks up image colour instead.
                TempG.DrawImage(TempBmp, New Rectangle(-2, -2, MyImage.Width + 2, MyImage.Height + 2), New Rectangle(0, 0, MyImage.Width, MyImage.Height), GraphicsUnit.Pixel)
                TempG.DrawImage(TempBmp, New Rectangle(0, 0, MyImage.Width, MyImage.Height), New Rectangle(0, 0, MyImage.Width, MyImage.Height), GraphicsUnit.Pixel)
                TempG.Dispose()
                TempBmp.Dispose()

                MemorizedFilteredImage = CType(FilteredImage.Clone, Image)
            Else
                FilteredImage = CType(MemorizedFilteredImage.Clone, Image)
            End If
        End If
    End Function
    ''' <summary>
    ''' Runs the same filter chain on the whole image, without the cache, then copies the Crop area
    ''' into a new bitmap of Crop's size. Returns Nothing when Crop.Width is zero or less.
    ''' </summary>
    Private Function GetCroppedImage() As Image
        GetCroppedImage = Nothing

        If Crop.Width > 0 Then
            GetCroppedImage = New Bitmap(Crop.Width, Crop.Height)
            Dim TempImage As Image = MyImage
            Dim PreviousImage As Image = TempImage

            If ApplyHue Then Hue(TempImage) : DisposeReplacedImage(PreviousImage, TempImage)
            If ApplySaturation Then Saturation(TempImage) : DisposeReplacedImage(PreviousImage, TempImage)
            If ApplyBrightness Then Brightness(TempImage) : DisposeReplacedImage(PreviousImage, TempImage)
            If ApplyContrast Then Contrast(TempImage) : DisposeReplacedImage(PreviousImage, TempImage)

            If ApplyGammaCorrection Then GammaCorrection(TempImage) : DisposeReplacedImage(PreviousImage, TempImage)

            Dim TempBmp As New Bitmap(TempImage)
            If TempImage IsNot MyImage Then TempImage.Dispose()
            Dim TempG As Graphics = System.Drawing.Graphics.FromImage(GetCroppedImage)
            MyLibs.Graphics.SetGraphicsQuality(TempG)
            ' Same two-pass edge fill as in FilteredImage, with Crop as the source rectangle.
            TempG.DrawImage(TempBmp, New Rectangle(-2, -2, Crop.Width + 2, Crop.Height + 2), Crop, GraphicsUnit.Pixel)
            TempG.DrawImage(TempBmp, New Rectangle(0, 0, Crop.Width, Crop.Height), Crop, GraphicsUnit.Pixel)
            TempG.Dispose()
            TempBmp.Dispose()
        End If
    End Function
    ''' <summary>
    ''' Stretches the filtered crop onto a new 32bpp ARGB bitmap of TempSize; a 100x50 crop with
    ''' TempSize 200x100 is drawn at twice the scale. The intermediate crop is disposed before the
    ''' resampled bitmap is returned.
    ''' </summary>
    Private Function GetCroppedImageToSize(TempSize As Size) As Image
        Dim FilteredCroppedImage As Image
        ' Needs Crop.Width above zero, because otherwise GetCroppedImage returns Nothing and the
        ' copy below fails.
        FilteredCroppedImage = GetCroppedImage()
        Dim TempBmpResampled As New Bitmap(TempSize.Width, TempSize.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim TempBmpFiltered As New Bitmap(FilteredCroppedImage)
        Dim TempG As Graphics = System.Drawing.Graphics.FromImage(TempBmpResampled)
        MyLibs.Graphics.SetGraphicsQuality(TempG)

        TempG.DrawImage(TempBmpFiltered, New Rectangle(-2, -2, TempSize.Width + 2, TempSize.Height + 2), New Rectangle(0, 0, FilteredCroppedImage.Width, FilteredCroppedImage.Height), GraphicsUnit.Pixel)
        TempG.DrawImage(TempBmpFiltered, New Rectangle(0, 0, TempSize.Width, TempSize.Height), New Rectangle(0, 0, FilteredCroppedImage.Width, FilteredCroppedImage.Height), GraphicsUnit.Pixel)
        TempG.Dispose()
        TempBmpFiltered.Dispose()
        FilteredCroppedImage.Dispose()

        GetCroppedImageToSize = TempBmpResampled
    End Function
    ''' <summary>
    ''' Builds a copy of MyImage with the crop area washed in white at CropAlpha, a still version of
    ''' the animated highlight.
    ''' </summary>
    Private Function GetShowCrop(Optional TempAlpha As Integer = 128) As Image
        Dim TempBmp As Bitmap = New Bitmap(MyImage.Width, MyImage.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim TempBmpImage As Bitmap = New Bitmap(MyImage)
        Dim TempG As Graphics = System.Drawing.Graphics.FromImage(TempBmp)

        MyLibs.Graphics.SetGraphicsQuality(TempG)
        TempG.DrawImage(TempBmpImage, New Rectangle(0, 0, MyImage.Width, MyImage.Height), New Rectangle(0, 0, MyImage.Width, MyImage.Height), GraphicsUnit.Pixel)
        TempG.FillRectangle(New SolidBrush(Color.FromArgb(CropAlpha, 255, 255, 255)), Crop)
        TempG.Dispose()

        GetShowCrop = TempBmp
    End Function
    ''' <summary>
    ''' With the 75 ms interval the grey climbs 0, 75, 150, 225, then 300 is clamped to 255 and the
    ''' direction flips. On the way down it goes 180, 105, 30, then -45 is clamped to 0 and it
    ''' climbs again.
    ''' </summary>
    Private Sub ShowAnimatedCrop() Handles MyTimer.Tick
        CropAnimColor += (MyTimer.Interval * CropAnimDirection)

        If CropAnimColor > 255 Then
            CropAnimColor = 255
            CropAnimDirection = (CropAnimDirection * -1)
        End If

        If CropAnimColor < 0 Then
            CropAnimColor = 0
            CropAnimDirection = (CropAnimDirection * -1)
        End If

        ' A new bitmap replaces AnimatedCrop on every tick, so readers should take it at the time
        ' of use; FPhotoEditor disposes the frame its picture box no longer shows.
        AnimatedCrop = New Bitmap(MyImage.Width, MyImage.Height, Imaging.PixelFormat.Format32bppArgb)
        ' The overlay is drawn onto an unfiltered copy of MyImage, so filter settings never show
        ' in the animation.
        Dim TempBmpImage As Bitmap = New Bitmap(MyImage)
        Dim TempG As Graphics = System.Drawing.Graphics.FromImage(AnimatedCrop)

        TempG.DrawImage(TempBmpImage, New Rectangle(0, 0, MyImage.Width, MyImage.Height), New Rectangle(0, 0, MyImage.Width, MyImage.Height), GraphicsUnit.Pixel)
        Using CropBrush As New SolidBrush(Color.FromArgb(CropAlpha, CropAnimColor, CropAnimColor, CropAnimColor))
            TempG.FillRectangle(CropBrush, Crop)
        End Using
        TempG.Dispose()
        TempBmpImage.Dispose()
    End Sub
    ''' <summary>
    ''' Moves Crop so its centre lands at (TempX, TempY) and keeps its size. CInt rounds the
    ''' half-size offset, so a width of 101 at TempX 50 gives X = CInt(-0.5) = 0.
    ''' </summary>
    Public Sub SetNewCenterLocation(TempX As Integer, TempY As Integer, TempLimitCropInsideImage As Boolean)
        Dim TempCropX As Integer = CInt(TempX - Crop.Width / 2)
        Dim TempCropY As Integer = CInt(TempY - Crop.Height / 2)
        Dim TempCropSizeX As Integer
        Dim TempCropSizeY As Integer

        ' With limiting on, a crop that spills past an edge is pushed back inside; width 100
        ' centred at X 30 starts at -20 and is moved to 0. If the crop is wider than the image,
        ' the right-edge rule runs last and X ends up negative.
        If TempLimitCropInsideImage Then
            If TempCropX < 0 Then TempCropX = 0
            If TempCropX + Crop.Width > MyImage.Width Then TempCropX = MyImage.Width - Crop.Width
            If TempCropY < 0 Then TempCropY = 0
            If TempCropY + Crop.Height > MyImage.Height Then TempCropY = MyImage.Height - Crop.Height
        End If
        TempCropSizeX = Crop.Width
        TempCropSizeY = Crop.Height
        ' Size minus X can exceed the image size only when X is below zero or the size is already
        ' larger than the image, and the size is then capped at the image size.
        If TempCropSizeX - TempCropX > MyImage.Width Then TempCropSizeX = MyImage.Width
        If TempCropSizeY - TempCropY > MyImage.Height Then TempCropSizeY = MyImage.Height
        Crop = New Rectangle(TempCropX, TempCropY, TempCropSizeX, TempCropSizeY)
    End Sub
    ''' <summary>
    ''' Each filter below replaces the ByRef image with AForge's output. At a neutral value (0, or 1
    ''' for gamma) the reference is left untouched, and DisposeReplacedImage detects this by
    ''' identity.
    ''' </summary>
    Public Sub Contrast(ByRef TempImage As Image)
        If ContrastValue <> 0 Then
            Dim ContrastCorrection As New AForge.Imaging.Filters.ContrastCorrection(ContrastValue)
            TempImage = ContrastCorrection.Apply(TempImage)
        End If
    End Sub
    Public Sub GammaCorrection(ByRef TempImage As Image)
        If GammaCorrectionValue <> 1 Then
            ' Gamma works on a 24bpp RGB copy, which has no alpha channel, and converts back to
            ' 32bpp ARGB, so source transparency is not carried through this step.
            Dim TempImage24bppRGB As Image = MyLibs.Graphics.ConvertPixelFormat(TempImage, Imaging.PixelFormat.Format24bppRgb)
            TempImage24bppRGB = CType(New AForge.Imaging.Filters.GammaCorrection(GammaCorrectionValue).Apply(TempImage24bppRGB), Image)

            TempImage = MyLibs.Graphics.ConvertPixelFormat(TempImage24bppRGB, Imaging.PixelFormat.Format32bppArgb)
        End If
    End Sub
    Public Sub Brightness(ByRef TempImage As Image)
        If BrightnessValue <> 0 Then
            Dim NewFilter As New AForge.Imaging.Filters.BrightnessCorrection(BrightnessValue)
            TempImage = NewFilter.Apply(TempImage)
        End If
    End Sub
    Public Sub Hue(ByRef TempImage As Image)
        If HueValue <> 0 Then
            Dim NewFilter As New AForge.Imaging.Filters.HueModifier(HueValue)

            TempImage = NewFilter.Apply(TempImage)
        End If
    End Sub
    Public Sub Saturation(ByRef TempImage As Image)
        If SaturationValue <> 0 Then
            Dim NewFilter As New AForge.Imaging.Filters.SaturationCorrection(SaturationValue)

            TempImage = NewFilter.Apply(TempImage)
        End If
    End Sub
End Class
