Imports System.Runtime.InteropServices

''' <summary>
''' Writes an uncompressed TGA from RGBImage, optionally adding an alpha channel from AlphaImage.
''' RGBImage must be set before SaveTGAFile is called.
''' </summary>
Public Class ClassTGA

    ''' <summary>
    ''' Field order and types define the bytes copied into the file header. Reordering fields or
    ''' changing a type moves every later value.
    ''' </summary>
    Private Structure TGAHeader

        'Offset0000h to 0002h is always 3 bytes in decimal value of 0,0,2
        Public Offset0000h As Byte
        Public Offset0001h As Byte
        Public Offset0002h As Byte

        'Offset0003h to 0007h is always 5 bytes in decimal value of 0
        Public Offset0003h As Short
        Public Offset0007h As Byte

        'Offset0008h to 000Fh contains the images dimensions
        Public Offset0008h As Short
        Public Offset000Ah As Short
        Public Offset000Ch As Short
        Public Offset000Eh As Short

        'Offset0010h contains the bit depth of the image. 24 for RGB, 32 for RGBA. 
        'Offset0011h should contain 8 for RGB, 0 for RGBA as its the number of alpha bits.
        Public Offset0010h As Byte
        Public Offset0011h As Byte

    End Structure

    Public RGBImage As Image = Nothing
    Public AlphaImage As Image = Nothing

    Public Sub New()
    End Sub

    Private Function GetHeaderBytes() As Byte()
        Dim Header As TGAHeader
        Header = New TGAHeader
        With Header
            .Offset0000h = 0
            .Offset0001h = 0
            .Offset0002h = 2

            .Offset0003h = 0
            .Offset0007h = 0

            .Offset0008h = 0
            .Offset000Ah = 0
            ' Width and height are stored as Short, so a dimension above 32767 throws
            ' OverflowException.
            .Offset000Ch = RGBImage.Width
            .Offset000Eh = RGBImage.Height

            If AlphaImage Is Nothing Then
                .Offset0010h = 24
                .Offset0011h = 8
            Else
                .Offset0010h = 32
                .Offset0011h = 0
            End If
        End With

        Dim TempPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(Header))
        Dim TempBytes(Marshal.SizeOf(Header) - 1) As Byte
        Marshal.StructureToPtr(Header, TempPtr, False)
        Marshal.Copy(TempPtr, TempBytes, 0, Marshal.SizeOf(Header))
        Marshal.FreeHGlobal(TempPtr)

        Return TempBytes

    End Function

    Private Function GetRGBBytes() As Byte()
        Return GetBytesFromBMP(RGBImage)

    End Function

    ''' <summary>
    ''' Builds 4 bytes per pixel: 3 bytes from the RGB data followed by 1 byte from the alpha image.
    ''' For example, pixel 1 takes RGB bytes 3-5 and alpha byte 5, and writes output bytes 4-7.
    ''' </summary>
    Private Function GetRGBABytes() As Byte()
        Dim OutPut(0) As Byte
        Dim RGBBytes() As Byte = GetBytesFromBMP(RGBImage)
        Dim AlphaBytes() As Byte = GetBytesFromBMP(AlphaImage)
        Dim Ctr1 As Integer = 0
        Dim Ctr2 As Integer = 0

        ReDim Preserve OutPut(RGBBytes.Length + AlphaBytes.Length - 1)

        For Ctr1 = 0 To RGBBytes.Length - 3 Step 3
            Array.Copy(RGBBytes, Ctr1, OutPut, Ctr2, 3)
            Ctr2 = Ctr2 + 3

            ' In a 24-bit BMP, offset 2 of each 3-byte group is red, so the alpha value comes from
            ' the alpha image's red channel.
            Array.Copy(AlphaBytes, Ctr1 + 2, OutPut, Ctr2, 1)
            Ctr2 = Ctr2 + 1
        Next

        Return OutPut

    End Function

    ''' <summary>
    ''' Converts the image to 24bpp and copies its pixel data in BMP order: rows bottom-up, each
    ''' padded to 4 bytes, bytes blue, green, red. (Mono writes 24bpp BMP files with 32 bits per
    ''' pixel, so the data is read from the bitmap itself, not from a saved BMP.)
    ''' </summary>
    Private Function GetBytesFromBMP(ByVal TempImage As Image) As Byte()
        Dim TempBitmap As Bitmap = MyLibs.Graphics.ConvertPixelFormat(TempImage, Imaging.PixelFormat.Format24bppRgb) ' Make scale 1:1
        TempBitmap.RotateFlip(RotateFlipType.RotateNoneFlipY)
        Dim TempData As Imaging.BitmapData = TempBitmap.LockBits(New Rectangle(0, 0, TempBitmap.Width, TempBitmap.Height), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format24bppRgb)
        Dim OutPut(TempData.Stride * TempBitmap.Height - 1) As Byte
        Marshal.Copy(TempData.Scan0, OutPut, 0, OutPut.Length)
        TempBitmap.UnlockBits(TempData)
        TempBitmap.Dispose()

        Return OutPut

    End Function

    Public Sub SaveTGAFile(TempFilename As String)
        ' An empty name or a failed write is shown as an error instead of being thrown, so the
        ' caller gets no failure signal.
        If TempFilename <> "" Then
            Dim TGAHeader() As Byte = GetHeaderBytes()
            Dim TGAColorData() As Byte

            If AlphaImage Is Nothing Then
                TGAColorData = GetRGBBytes()
            Else
                TGAColorData = GetRGBABytes()
            End If

            Dim TGAData(0) As Byte
            ' The file is the header followed directly by the color data.
            ReDim Preserve TGAData(TGAHeader.Length + TGAColorData.Length - 1)
            Array.Copy(TGAHeader, TGAData, TGAHeader.Length)
            Array.Copy(TGAColorData, 0, TGAData, TGAHeader.Length, TGAColorData.Length)

            Try
                IO.File.WriteAllBytes(TempFilename, TGAData)
            Catch ex As Exception
                MyLibs.UI.ShowError("ClassTGA.SaveTGAFile: " & ex.Message)
            End Try
        Else
            MyLibs.UI.ShowError("ClassTGA.SaveTGAFile: No filename specified.")
        End If
    End Sub

End Class
