' Stand-in for an outside library that no package registry serves here, written from its callers
' in src/. The decoding itself is done by the NuGet package Pfim (TGA and DDS files).
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Namespace TGASharpLib
    ''' <summary>
    ''' An image file (TGA, or DDS) decoded when it is created; ToBitmap copies its pixels into a new
    ''' Bitmap.
    ''' </summary>
    Public Class TGA
        Private MyImage As Pfim.IImage

        Public Sub New(ByVal TempFilename As String)
            MyImage = Pfim.Pfim.FromFile(TempFilename)
        End Sub

        ''' <summary>
        ''' True keeps the alpha channel of 32-bit images; False gives them opaque (alpha ignored).
        ''' Pfim rows are top-down in the same byte order as GDI+ (B, G, R, A), only their stride may
        ''' differ, so they are copied row by row.
        ''' </summary>
        Public Function ToBitmap(ByVal TempUseAlpha As Boolean) As Bitmap
            Dim TempFormat As PixelFormat
            Select Case MyImage.Format
                Case Pfim.ImageFormat.Rgba32
                    TempFormat = If(TempUseAlpha, PixelFormat.Format32bppArgb, PixelFormat.Format32bppRgb)
                Case Pfim.ImageFormat.Rgb24
                    TempFormat = PixelFormat.Format24bppRgb
                Case Pfim.ImageFormat.R5g6b5
                    TempFormat = PixelFormat.Format16bppRgb565
                Case Pfim.ImageFormat.R5g5b5
                    TempFormat = PixelFormat.Format16bppRgb555
                Case Pfim.ImageFormat.R5g5b5a1
                    TempFormat = PixelFormat.Format16bppArgb1555
                Case Pfim.ImageFormat.Rgb8
                    TempFormat = PixelFormat.Format8bppIndexed
                Case Else
                    Throw New NotSupportedException("TGA: pixel format " & MyImage.Format.ToString)
            End Select

            Dim TempBitmap As New Bitmap(MyImage.Width, MyImage.Height, TempFormat)
            If TempFormat = PixelFormat.Format8bppIndexed Then
                ' One-channel images are grey levels.
                Dim TempPalette As ColorPalette = TempBitmap.Palette
                For TempIndex As Integer = 0 To 255
                    TempPalette.Entries(TempIndex) = Color.FromArgb(TempIndex, TempIndex, TempIndex)
                Next
                TempBitmap.Palette = TempPalette
            End If
            Dim TempData As BitmapData = TempBitmap.LockBits(New Rectangle(0, 0, MyImage.Width, MyImage.Height), ImageLockMode.WriteOnly, TempFormat)
            Dim TempRowBytes As Integer = MyImage.Width * MyImage.BitsPerPixel \ 8
            For TempY As Integer = 0 To MyImage.Height - 1
                Marshal.Copy(MyImage.Data, TempY * MyImage.Stride, TempData.Scan0 + TempY * TempData.Stride, TempRowBytes)
            Next
            TempBitmap.UnlockBits(TempData)
            Return TempBitmap
        End Function
    End Class
End Namespace
