' Provides System.Drawing image helpers: pixel-format conversion, proportional downscaling,
' rotation, quality presets for Graphics objects, ABGR hex colour text in both directions, and
' conversion between WPF and GDI+ colour types. The two image pickers, one reading the clipboard
' and one using a file dialog, check the size and report problems with message boxes. On any
' problem they return Nothing, so callers only need a null check. GetImageMaxSize applies
' SetGraphicsQuality through MyLibs.Graphics before drawing. CreateTransparentTextureFile builds
' its .tobj through MyLibs.SCS and saves the .dds through MyLibs.Files.
Imports System.Drawing.Imaging

Public Class ClassLibGraphics
    Public NVidiaTools As New ClassLibNVidiaTools

    ''' <summary>
    ''' Copies the input into a Bitmap twice, then clones the full rectangle in the requested
    ''' format. The caller's image is not changed and stays the caller's to dispose.
    ''' </summary>
    Function ConvertPixelFormat(ByRef TempImage As Image, ByVal TempNewPixelFormat As PixelFormat) As Image
        Dim FirstBitmap As Bitmap = New Bitmap(TempImage)
        Dim SecondBitmap As New Bitmap(FirstBitmap)
        Dim TempResult As Image = SecondBitmap.Clone(New Rectangle(0, 0, SecondBitmap.Width, SecondBitmap.Height), TempNewPixelFormat)
        ' The intermediates are disposed only after Clone has built the result from them.
        SecondBitmap.Dispose()
        FirstBitmap.Dispose()
        Return TempResult
    End Function

    ''' <summary>
    ''' Scans the installed GDI+ encoders for the one named as the built-in JPEG codec; returns
    ''' Nothing when none matches.
    ''' </summary>
    Function GetJPEGImageCodecInfo() As ImageCodecInfo
        GetJPEGImageCodecInfo = Nothing
        Dim TempIMGEncoders() As ImageCodecInfo = ImageCodecInfo.GetImageEncoders()
        For Each TempEncoder As ImageCodecInfo In TempIMGEncoders
            If TempEncoder.CodecName = "Built-in JPEG Codec" Then
                GetJPEGImageCodecInfo = TempEncoder
            End If
        Next
    End Function

    ''' <summary>
    ''' Speed-oriented preset: linear compositing, fast smoothing and low interpolation, while text
    ''' keeps the same antialiasing as the quality preset.
    ''' </summary>
    Sub SetGraphicsQualityLow(ByRef TempGraphics As System.Drawing.Graphics)
        'https://www.codeproject.com/Questions/564892/TheplustrickplusofplusincreasingplusVBplusGraphic
        TempGraphics.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.AssumeLinear
        TempGraphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighSpeed
        TempGraphics.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.Low
        TempGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
    End Sub

    ''' <summary>
    ''' Quality-oriented counterpart of SetGraphicsQualityLow; GetImageMaxSize uses it so downscaled
    ''' images get bicubic resampling.
    ''' </summary>
    Sub SetGraphicsQuality(ByRef TempGraphics As System.Drawing.Graphics)
        'https://www.codeproject.com/Questions/564892/TheplustrickplusofplusincreasingplusVBplusGraphic
        TempGraphics.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighQuality
        TempGraphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        TempGraphics.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        TempGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
    End Sub

    ''' <summary>
    ''' Shrinks an image that exceeds TempMaxSize in either dimension, keeping its aspect ratio;
    ''' smaller images come back as an unscaled clone. Either way the caller gets a new image and
    ''' keeps ownership of the source.
    ''' </summary>
    Function GetImageMaxSize(ByRef TempImageSource As Image, ByVal TempMaxSize As Size) As Image
        GetImageMaxSize = Nothing
        If TempImageSource.Width > TempMaxSize.Width Or TempImageSource.Height > TempMaxSize.Height Then
            Dim TempFinalWidth As Integer = 0
            Dim TempFinalHeight As Integer = 0
            Dim OriginalWidth As Integer = TempImageSource.Width
            Dim OriginalHeight As Integer = TempImageSource.Height
            Dim HRatio As Single = CSng(TempMaxSize.Width) / OriginalWidth
            Dim VRatio As Single = CSng(TempMaxSize.Height) / OriginalHeight
            ' The smaller ratio makes both sides fit: 400x200 into 100x100 gives ratios 0.25 and
            ' 0.5, so 0.25 and a 100x50 result.
            Dim SizeRatio As Single = If(VRatio < HRatio, VRatio, HRatio)
            TempFinalWidth = CInt(OriginalWidth * SizeRatio)
            TempFinalHeight = CInt(OriginalHeight * SizeRatio)
            Dim tempBitmap As Image = New Bitmap(TempFinalWidth, TempFinalHeight)
            Using TempGraphics As Graphics = System.Drawing.Graphics.FromImage(tempBitmap)
                MyLibs.Graphics.SetGraphicsQuality(TempGraphics)
                TempGraphics.DrawImage(TempImageSource, 0, 0, TempFinalWidth, TempFinalHeight)
            End Using
            ' Returning a clone lets the drawing bitmap be disposed right away.
            GetImageMaxSize = tempBitmap.Clone
            tempBitmap.Dispose()
        Else
            GetImageMaxSize = TempImageSource.Clone
        End If
    End Function

    ''' <summary>
    ''' Writes the channels in A, B, G, R order as two uppercase hex digits each. Alpha 255, red 16,
    ''' green 32 and blue 48 give "0xFF302010", without "0x" when TempInclude0X is False.
    ''' </summary>
    Function GetHexColorFromABGR(ByVal TempColor As System.Drawing.Color, Optional ByVal TempInclude0X As Boolean = True) As String
        Dim Result As String = ""
        If TempInclude0X Then Result = "0x"
        Result &= TempColor.A.ToString("X2")
        Result &= TempColor.B.ToString("X2")
        Result &= TempColor.G.ToString("X2")
        Result &= TempColor.R.ToString("X2")
        Return Result
    End Function

    ''' <summary>
    ''' Reads the layout written by GetHexColorFromABGR, with or without a "0x" prefix in either
    ''' case: "0xFF302010" yields alpha 255, blue 48, green 32, red 16. Any other length or a
    ''' non-hex digit returns the default Color value.
    ''' </summary>
    Function GetColorFromHexABGR(ByVal TempHex As String) As System.Drawing.Color
        Dim Result As System.Drawing.Color = Nothing
        Try
            If TempHex.ToLower.StartsWith("0x") Then TempHex = TempHex.Substring(2)
            If TempHex.Length = 8 Then
                Dim A As Integer = Convert.ToInt32(TempHex.Substring(0, 2), 16)
                Dim B As Integer = Convert.ToInt32(TempHex.Substring(2, 2), 16)
                Dim G As Integer = Convert.ToInt32(TempHex.Substring(4, 2), 16)
                Dim R As Integer = Convert.ToInt32(TempHex.Substring(6, 2), 16)
                ' FromArgb expects red before green and blue, so the parsed channels are reordered
                ' here.
                Result = System.Drawing.Color.FromArgb(A, R, G, B)
            End If
        Catch ex As Exception
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Returns the clipboard bitmap only if it is at least TempMinimumSize in both dimensions;
    ''' every other outcome shows a message and returns Nothing.
    ''' </summary>
    Function GetImageFromClipboard(ByVal TempMinimumSize As Size) As Image
        GetImageFromClipboard = Nothing
        Try
            If Clipboard.GetDataObject() IsNot Nothing Then
                Dim data As IDataObject = Clipboard.GetDataObject()
                ' Only the Bitmap format is accepted, so images held in other clipboard formats
                ' get the compatibility message.
                If data.GetDataPresent(DataFormats.Bitmap) Then
                    Dim tempimage As Image = CType(data.GetData(DataFormats.Bitmap, True), Image)
                    If tempimage IsNot Nothing Then
                        If tempimage.Width >= TempMinimumSize.Width And tempimage.Height >= TempMinimumSize.Height Then
                            GetImageFromClipboard = tempimage
                        Else
                            MsgBox("The image must be at least " & TempMinimumSize.Width.ToString & "x" & TempMinimumSize.Height.ToString & " pixels.")
                        End If
                    Else
                        MsgBox("The clipboard doesn't contain compatible data. You may need to paste the image in Paint, copy it again from there and paste here again.")
                    End If
                Else
                    MsgBox("The clipboard doesn't contain compatible data. You may need to paste the image in Paint, copy it again from there and paste here again.")
                End If
            Else
                MsgBox("The clipboard doesn't contain an image.")
            End If
        Catch ex As Exception
            MsgBox("ClassLibGraphics.GetImageFromClipboard: Paste error: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Lets the user pick one image file and returns it if it meets the minimum size, or exactly
    ''' that size when TempFixedSize is set; cancelling returns Nothing with no message.
    ''' </summary>
    Function GetImageFromFileOpenDialog(ByVal TempMinimumSize As Size, Optional TempFixedSize As Boolean = False) As Image
        GetImageFromFileOpenDialog = Nothing
        Dim TempFoD As New OpenFileDialog
        TempFoD.DefaultExt = ".jpg"
        TempFoD.CheckFileExists = True
        TempFoD.CheckPathExists = True
        TempFoD.Filter = "Image Files|*.jpg;*.png;*.gif;*.bmp"
        TempFoD.Multiselect = False
        Dim TempResult As DialogResult = TempFoD.ShowDialog()
        If TempResult = Windows.Forms.DialogResult.OK Then
            Try
                Dim tempimage As New Bitmap(TempFoD.FileName)
                ' A Bitmap built from a path keeps that file open in GDI+, so the image is copied
                ' and the loaded one disposed to release the file.
                Dim tempimage2 As Image = New Bitmap(tempimage)
                tempimage.Dispose()
                If tempimage2.Width >= TempMinimumSize.Width And tempimage2.Height >= TempMinimumSize.Height Then
                    If Not TempFixedSize Then
                        GetImageFromFileOpenDialog = tempimage2
                    Else
                        If tempimage2.Width = TempMinimumSize.Width And tempimage2.Height = TempMinimumSize.Height Then
                            GetImageFromFileOpenDialog = tempimage2
                        Else
                            ' Rejected images are disposed here because no caller will receive
                            ' them.
                            tempimage2.Dispose()
                            MsgBox("The image must be " & TempMinimumSize.Width.ToString & "x" & TempMinimumSize.Height.ToString & " pixels.")
                        End If
                    End If
                Else
                    tempimage2.Dispose()
                    MsgBox("The image must be at least " & TempMinimumSize.Width.ToString & "x" & TempMinimumSize.Height.ToString & " pixels.")
                End If
            Catch ex As Exception
                MsgBox("ClassLibGraphics:GetImageFromFileOpenDialog Error: " & ex.Message)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Rotates by TempAngle degrees around the centre onto a new 32-bit ARGB canvas of the same
    ''' size, so corners turned outside it are clipped and uncovered areas stay transparent. The
    ''' caller's variable is replaced through ByRef, and the previous image is not disposed here.
    ''' </summary>
    Sub RotateImage(ByRef TempImage As Image, ByVal TempAngle As Single)
        Dim TempOriginalUnrotated As Bitmap = New Bitmap(TempImage.Width, TempImage.Height, PixelFormat.Format32bppArgb)
        Dim TempGraphics As Graphics = System.Drawing.Graphics.FromImage(TempOriginalUnrotated)
        ' Moving the origin to the centre before RotateTransform and back afterwards makes the
        ' rotation pivot on the centre instead of the top-left corner.
        TempGraphics.TranslateTransform(CSng(TempImage.Width / 2), CSng(TempImage.Height / 2))
        TempGraphics.RotateTransform(TempAngle)
        TempGraphics.TranslateTransform(CSng(-TempImage.Width / 2), CSng(-TempImage.Height / 2))
        TempGraphics.DrawImage(TempImage, New Point(0, 0))
        TempGraphics.Dispose()
        TempImage = TempOriginalUnrotated
    End Sub

    ''' <summary>
    ''' Copies alpha, red, green and blue unchanged from the WPF colour structure to the GDI+ one;
    ''' the function below does the reverse.
    ''' </summary>
    Public Function GetDrawingColorFromMediaColor(TempColor As System.Windows.Media.Color) As System.Drawing.Color
        Return System.Drawing.Color.FromArgb(TempColor.A, TempColor.R, TempColor.G, TempColor.B)
    End Function

    Public Function GetMediaColorFromDrawingColor(TempColor As System.Drawing.Color) As System.Windows.Media.Color
        Return System.Windows.Media.Color.FromArgb(TempColor.A, TempColor.R, TempColor.G, TempColor.B)
    End Function

    ''' <summary>
    ''' Writes a .tobj file referring to a texture path, then a 16x16 fully transparent .dds beside
    ''' it. TempFilePath is joined directly to the base path and file name, so it needs its own
    ''' trailing separator: "a\b\" with name "t" gives the reference "/a/b/t.dds".
    ''' </summary>
    Public Sub CreateTransparentTextureFile(TempSize As Size, TempBasePath As String, TempFilePath As String, TempTextureFileNameNoExt As String)

#Region "Tobj File"
        Dim TempFileData As Byte() = MyLibs.SCS.GetTobjFileWithHeader("/" & TempFilePath.Replace("\", "/") & TempTextureFileNameNoExt & ".dds",
                                                              MyLibs.SourceFiles.GetResource("TobjHeader_Basic"))
        ' The folder must exist before either file is written; the .dds below goes into the same
        ' folder.
        If Not IO.Directory.Exists(TempBasePath & TempFilePath) Then IO.Directory.CreateDirectory(TempBasePath & TempFilePath)
        IO.File.WriteAllBytes(TempBasePath & TempFilePath & TempTextureFileNameNoExt & ".tobj", TempFileData)
#End Region

#Region "DDS File"
        Dim bmp As Bitmap
        bmp = New Bitmap(16, 16, Imaging.PixelFormat.Format32bppArgb)

        Dim g As Graphics
        g = System.Drawing.Graphics.FromImage(bmp)
        ' Clearing to Color.Transparent gives every pixel zero alpha, which is the whole content
        ' of the saved texture.
        g.Clear(Color.Transparent)

        g.Dispose()

        MyLibs.Files.SaveImageAsDDSFile(TempBasePath & TempFilePath & TempTextureFileNameNoExt & ".dds", bmp)
        bmp.Dispose()
        bmp = Nothing
#End Region
    End Sub

End Class
