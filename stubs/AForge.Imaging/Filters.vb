' Stand-in for an outside library that no package registry serves here, written from its callers
' in src/ (ClassCroppedImage, with the value ranges of FPhotoEditor).
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Namespace AForge.Imaging.Filters
    ''' <summary>
    ''' Runs a colour change over every pixel of a 32-bit ARGB copy of the image. The change gets
    ''' R, G, B (0 to 255) in an array and may set them to any value; results are rounded and kept
    ''' in 0 to 255. Alpha is copied unchanged.
    ''' </summary>
    Friend Module PixelFilter
        Friend Function ApplyToPixels(ByVal TempSource As Bitmap, ByVal TempChange As Action(Of Double())) As Bitmap
            Dim TempRect As New Rectangle(0, 0, TempSource.Width, TempSource.Height)
            Dim TempSourceData As BitmapData = TempSource.LockBits(TempRect, ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            Dim TempBytes(TempSourceData.Stride * TempSource.Height - 1) As Byte
            Marshal.Copy(TempSourceData.Scan0, TempBytes, 0, TempBytes.Length)
            TempSource.UnlockBits(TempSourceData)

            Dim TempColor(2) As Double
            For TempY As Integer = 0 To TempSource.Height - 1
                For TempX As Integer = 0 To TempSource.Width - 1
                    ' GDI+ stores 32-bit ARGB pixels as B, G, R, A.
                    Dim TempPos As Integer = TempY * TempSourceData.Stride + TempX * 4
                    TempColor(0) = TempBytes(TempPos + 2)
                    TempColor(1) = TempBytes(TempPos + 1)
                    TempColor(2) = TempBytes(TempPos)
                    TempChange(TempColor)
                    TempBytes(TempPos + 2) = CByte(Math.Max(0, Math.Min(255, Math.Round(TempColor(0)))))
                    TempBytes(TempPos + 1) = CByte(Math.Max(0, Math.Min(255, Math.Round(TempColor(1)))))
                    TempBytes(TempPos) = CByte(Math.Max(0, Math.Min(255, Math.Round(TempColor(2)))))
                Next
            Next

            Dim TempResult As New Bitmap(TempSource.Width, TempSource.Height, PixelFormat.Format32bppArgb)
            Dim TempResultData As BitmapData = TempResult.LockBits(TempRect, ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
            Marshal.Copy(TempBytes, 0, TempResultData.Scan0, TempBytes.Length)
            TempResult.UnlockBits(TempResultData)
            Return TempResult
        End Function
    End Module

    ''' <summary>
    ''' Adds the value to R, G and B. The photo editor passes -100 to 100; 0 changes nothing.
    ''' </summary>
    Public Class BrightnessCorrection
        Private AdjustValue As Integer
        Public Sub New(ByVal TempAdjustValue As Integer)
            AdjustValue = TempAdjustValue
        End Sub
        Public Function Apply(ByVal TempImage As Bitmap) As Bitmap
            Return ApplyToPixels(TempImage, Sub(C As Double())
                                                For TempIndex As Integer = 0 To 2
                                                    C(TempIndex) += AdjustValue
                                                Next
                                            End Sub)
        End Function
    End Class

    ''' <summary>
    ''' Scales each channel's distance from the middle grey by (100 + value) / 100. The photo
    ''' editor passes -100 (flat grey) to 100 (doubled); 0 changes nothing.
    ''' </summary>
    Public Class ContrastCorrection
        Private Factor As Integer
        Public Sub New(ByVal TempFactor As Integer)
            Factor = TempFactor
        End Sub
        Public Function Apply(ByVal TempImage As Bitmap) As Bitmap
            Dim TempScale As Double = (100 + Factor) / 100
            Return ApplyToPixels(TempImage, Sub(C As Double())
                                                For TempIndex As Integer = 0 To 2
                                                    C(TempIndex) = 127.5 + (C(TempIndex) - 127.5) * TempScale
                                                Next
                                            End Sub)
        End Function
    End Class

    ''' <summary>
    ''' Raises each channel (as 0 to 1) to the power 1 / gamma, so gamma above 1 lightens and below
    ''' 1 darkens; 1 changes nothing. Gamma is held in 0.1 to 5, so the editor's values of 0 and
    ''' below act as 0.1.
    ''' </summary>
    Public Class GammaCorrection
        Private Gamma As Double
        Public Sub New(ByVal TempGamma As Single)
            Gamma = Math.Max(0.1, Math.Min(5, TempGamma))
        End Sub
        Public Function Apply(ByVal TempImage As Bitmap) As Bitmap
            Return ApplyToPixels(TempImage, Sub(C As Double())
                                                For TempIndex As Integer = 0 To 2
                                                    C(TempIndex) = 255 * Math.Pow(C(TempIndex) / 255, 1 / Gamma)
                                                Next
                                            End Sub)
        End Function
    End Class

    ''' <summary>
    ''' Moves each pixel away from (value above 0) or toward (below 0) its own grey level by the
    ''' fraction given. The photo editor passes -0.5 to 0.5; -1 would be fully grey.
    ''' </summary>
    Public Class SaturationCorrection
        Private AdjustValue As Double
        Public Sub New(ByVal TempAdjustValue As Single)
            AdjustValue = TempAdjustValue
        End Sub
        Public Function Apply(ByVal TempImage As Bitmap) As Bitmap
            Return ApplyToPixels(TempImage, Sub(C As Double())
                                                Dim TempGrey As Double = 0.299 * C(0) + 0.587 * C(1) + 0.114 * C(2)
                                                For TempIndex As Integer = 0 To 2
                                                    C(TempIndex) = TempGrey + (C(TempIndex) - TempGrey) * (1 + AdjustValue)
                                                Next
                                            End Sub)
        End Function
    End Class

    ''' <summary>
    ''' Rotates the hue by the value in degrees (a rotation of the RGB colour around the grey axis),
    ''' so 120 turns red into green. The editor passes -100 to 255; 0 changes nothing.
    ''' </summary>
    Public Class HueModifier
        Private Hue As Integer
        Public Sub New(ByVal TempHue As Integer)
            Hue = TempHue
        End Sub
        Public Function Apply(ByVal TempImage As Bitmap) As Bitmap
            Dim TempAngle As Double = Hue * Math.PI / 180
            Dim TempSame As Double = Math.Cos(TempAngle) + (1 - Math.Cos(TempAngle)) / 3
            Dim TempNext As Double = (1 - Math.Cos(TempAngle)) / 3 + Math.Sqrt(1 / 3) * Math.Sin(TempAngle)
            Dim TempPrevious As Double = (1 - Math.Cos(TempAngle)) / 3 - Math.Sqrt(1 / 3) * Math.Sin(TempAngle)
            Return ApplyToPixels(TempImage, Sub(C As Double())
                                                Dim TempR As Double = C(0)
                                                Dim TempG As Double = C(1)
                                                Dim TempB As Double = C(2)
                                                C(0) = TempSame * TempR + TempPrevious * TempG + TempNext * TempB
                                                C(1) = TempNext * TempR + TempSame * TempG + TempPrevious * TempB
                                                C(2) = TempPrevious * TempR + TempNext * TempG + TempSame * TempB
                                            End Sub)
        End Function
    End Class
End Namespace
