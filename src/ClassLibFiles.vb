Imports System.Drawing.Imaging

''' <summary>
''' File and folder helpers. Paths use "\" and folder paths end in "\". Mono has no recycle bin, so
''' there the "recycle bin" members delete for good.
''' </summary>
Public Class ClassLibFiles
    Public ConverterPix As New ClassLibConverterPix

    ''' <summary>
    ''' Deletes the folder itself with everything in it, and throws on failure. With
    ''' TempSendToRecycleBin the folder goes to the recycle bin instead, and errors are only shown.
    ''' </summary>
    Sub DeleteDirectoryAndItsContents(ByVal TempPath As String, Optional ByVal TempSendToRecycleBin As Boolean = False)
        If TempSendToRecycleBin Then
            SendFolderToRecycleBin(TempPath)
        Else
            IO.Directory.Delete(TempPath, True)
        End If
    End Sub

    ''' <summary>
    ''' When the recycle bin call fails (always on Mono, which throws and leaves the file), the file
    ''' is deleted directly. Errors are shown, not thrown.
    ''' </summary>
    Sub SendFileToRecycleBin(ByVal TempFilename As String)
        Try
            Try
                My.Computer.FileSystem.DeleteFile(TempFilename, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
            Catch ex As Exception
                IO.File.Delete(TempFilename)
            End Try
        Catch ex As Exception
            MyLibs.UI.ShowError("ClassLibFiles.SendFileToRecycleBin: Error: " & ex.Message & vbNewLine & "File: " & TempFilename)
        End Try
    End Sub

    ''' <summary>
    ''' Same fallback as SendFileToRecycleBin: the folder and its contents are deleted directly when
    ''' the recycle bin call fails.
    ''' </summary>
    Sub SendFolderToRecycleBin(ByVal TempPath As String)
        Try
            Try
                My.Computer.FileSystem.DeleteDirectory(TempPath, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
            Catch ex As Exception
                IO.Directory.Delete(TempPath, True)
            End Try
        Catch ex As Exception
            MyLibs.UI.ShowError("ClassLibFiles.SendFolderToRecycleBin: Error: " & ex.Message & vbNewLine & "Folder: " & TempPath)
        End Try
    End Sub

    ''' <summary>
    ''' Renames or moves a folder with its contents. TempDestinationPath must not exist yet.
    ''' </summary>
    Sub MoveDirectory(ByVal TempSourcePath As String, ByVal TempDestinationPath As String)
        Try
            IO.Directory.Move(TempSourcePath, TempDestinationPath)
        Catch ex As Exception
            MyLibs.UI.ShowError("ClassLibFiles.MoveDirectory: Error: " & ex.Message & vbNewLine & "From: " & TempSourcePath & vbNewLine & "To: " & TempDestinationPath)
        End Try
    End Sub

    ''' <summary>
    ''' The text after the last "\" or "/". For example, "C:\a\b.scs" gives "b.scs". "/" counts too
    ''' because folder listings on Mono join names with it.
    ''' </summary>
    Function GetFileNoPath(ByVal TempFilename As String) As String
        Return TempFilename.Substring(TempFilename.LastIndexOfAny({"\"c, "/"c}) + 1)
    End Function

    ''' <summary>
    ''' The folder part, ending in its separator. For example, "C:\a\b.scs" gives "C:\a\". A name
    ''' without a folder gives "".
    ''' </summary>
    Function GetFilePath(ByVal TempFilename As String) As String
        Return TempFilename.Substring(0, TempFilename.LastIndexOfAny({"\"c, "/"c}) + 1)
    End Function

    ''' <summary>
    ''' Extensions without the dot and in their own case, for example "def/city.sii" gives "sii".
    ''' Names without an extension are skipped. With TempNoDuplicates each extension is listed once.
    ''' </summary>
    Function GetFileExtensions(ByVal TempFilenames As List(Of String), ByVal TempNoDuplicates As Boolean) As List(Of String)
        Dim TheList As New List(Of String)
        For Each TempFilename As String In TempFilenames
            Dim TempName As String = GetFileNoPath(TempFilename)
            If TempName.Contains(".") Then
                Dim TempExtension As String = TempName.Substring(TempName.LastIndexOf(".") + 1)
                If Not (TempNoDuplicates And TheList.Contains(TempExtension)) Then TheList.Add(TempExtension)
            End If
        Next
        Return TheList
    End Function

    Function GetFileSize(ByVal TempFilename As String) As Long
        Return New IO.FileInfo(TempFilename).Length
    End Function

    Function GetFileLastModified(ByVal TempFilename As String) As Date
        Return IO.File.GetLastWriteTime(TempFilename)
    End Function

    ''' <summary>
    ''' Every file in the folder and its subfolders. With TempRelativeNames the names are relative to
    ''' TempFolder with "\" separators, for example "def\city.sii"; otherwise they are full paths.
    ''' </summary>
    Function GetAllFileNames(ByVal TempFolder As String, ByVal TempRelativeNames As Boolean) As List(Of String)
        Dim TheList As New List(Of String)
        For Each TempFilename As String In IO.Directory.GetFiles(TempFolder, "*", IO.SearchOption.AllDirectories)
            If TempRelativeNames Then
                TheList.Add(TempFilename.Substring(TempFolder.Length).TrimStart("\"c, "/"c).Replace("/", "\"))
            Else
                TheList.Add(TempFilename)
            End If
        Next
        Return TheList
    End Function

    ''' <summary>
    ''' TempStartCount plus the number of files in the folder and its subfolders.
    ''' </summary>
    Function GetFilesCount(ByVal TempPath As String, ByVal TempStartCount As Long) As Long
        Return TempStartCount + IO.Directory.EnumerateFiles(TempPath, "*", IO.SearchOption.AllDirectories).LongCount
    End Function

    ''' <summary>
    ''' TempDrive is the drive letter, such as "C", or on Mono the root "/".
    ''' </summary>
    Function GetDriveFreeSpace(ByVal TempDrive As String) As Long
        Return New IO.DriveInfo(TempDrive).AvailableFreeSpace
    End Function

    ''' <summary>
    ''' Steps of 1024. For example, 1536 gives "1.5 KB" and 104857600 gives "100 MB".
    ''' </summary>
    Function GetBytesValueDescription(ByVal TempBytes As Long) As String
        Dim TempUnits As String() = {"bytes", "KB", "MB", "GB", "TB"}
        Dim TempValue As Double = TempBytes
        Dim TempUnitIdx As Integer = 0
        Do While TempValue >= 1024 And TempUnitIdx < TempUnits.Length - 1
            TempValue /= 1024
            TempUnitIdx += 1
        Loop
        Return TempValue.ToString("#,##0.##") & " " & TempUnits(TempUnitIdx)
    End Function

    ''' <summary>
    ''' Reads TempCount bytes from TempOffset. An open TempStream is read and left open; otherwise
    ''' the file is opened and closed here. On failure the error is shown and the bytes not read
    ''' stay zero.
    ''' </summary>
    Function ReadBytesFromFile(ByVal TempFilename As String, ByVal TempOffset As Long, ByVal TempCount As Integer, Optional ByVal TempStream As IO.FileStream = Nothing) As Byte()
        Dim TempBytes(TempCount - 1) As Byte
        Try
            If TempStream Is Nothing Then
                Using TempFileStream As IO.FileStream = OpenFile(TempFilename, IO.FileAccess.Read)
                    TempFileStream.Seek(TempOffset, IO.SeekOrigin.Begin)
                    TempFileStream.Read(TempBytes, 0, TempCount)
                End Using
            Else
                TempStream.Seek(TempOffset, IO.SeekOrigin.Begin)
                TempStream.Read(TempBytes, 0, TempCount)
            End If
        Catch ex As Exception
            MyLibs.UI.ShowError("ClassLibFiles.ReadBytesFromFile: Error: " & ex.Message & vbNewLine & "File: " & TempFilename)
        End Try
        Return TempBytes
    End Function

    ''' <summary>
    ''' Overwrites the bytes from TempOffset in place; the rest of the file is kept.
    ''' </summary>
    Sub WriteBytesToFile(ByVal TempFilename As String, ByVal TempOffset As Long, ByVal TempBytes As Byte())
        Try
            Using TempFileStream As IO.FileStream = OpenFile(TempFilename, IO.FileAccess.Write)
                TempFileStream.Seek(TempOffset, IO.SeekOrigin.Begin)
                TempFileStream.Write(TempBytes, 0, TempBytes.Length)
            End Using
        Catch ex As Exception
            MyLibs.UI.ShowError("ClassLibFiles.WriteBytesToFile: Error: " & ex.Message & vbNewLine & "File: " & TempFilename)
        End Try
    End Sub

    ''' <summary>
    ''' Opens an existing file; the caller closes the stream.
    ''' </summary>
    Function OpenFile(ByVal TempFilename As String, ByVal TempFileAccess As IO.FileAccess) As IO.FileStream
        Return New IO.FileStream(TempFilename, IO.FileMode.Open, TempFileAccess)
    End Function

    ''' <summary>
    ''' Returns a copy, so the file stays unlocked and may be deleted or overwritten at once. DDS
    ''' files are decoded by nvdecompress into a temporary TGA, and TGA files by TGASharpLib. Other
    ''' files are read through a stream, because GDI+ on Mono opens a path itself, without
    ''' MONO_IOMAP. On failure the error is shown and Nothing is returned.
    ''' </summary>
    Function LoadImage(ByVal TempFilename As String) As Image
        LoadImage = Nothing
        Try
            Select Case TempFilename.Substring(TempFilename.LastIndexOf(".") + 1).ToLower
                Case "dds"
                    Dim TempTgaFilename As String = MyCode.Main(True) & "TempLoadImage.tga"
                    MyLibs.Graphics.NVidiaTools.ConvertDDSToImage(TempFilename, TempTgaFilename)
                    LoadImage = Me.LoadImage(TempTgaFilename)
                    IO.File.Delete(TempTgaFilename)
                Case "tga"
                    LoadImage = New Bitmap(New TGASharpLib.TGA(TempFilename).ToBitmap(True))
                Case Else
                    Using TempStream As New IO.FileStream(TempFilename, IO.FileMode.Open, IO.FileAccess.Read), TempBitmap As New Bitmap(TempStream)
                        LoadImage = New Bitmap(TempBitmap)
                    End Using
            End Select
        Catch ex As Exception
            MyLibs.UI.ShowError("ClassLibFiles.LoadImage: Error: " & ex.Message & vbNewLine & "File: " & TempFilename)
        End Try
    End Function

    ''' <summary>
    ''' TempQuality runs from 0 to 100. An existing file is overwritten. Written through a stream,
    ''' for the reason given at LoadImage.
    ''' </summary>
    Sub SaveAsJpeg(ByVal TempImage As Image, ByVal TempFilename As String, ByVal TempQuality As Long)
        Try
            Dim TempEncoderParameters As New EncoderParameters(1)
            TempEncoderParameters.Param(0) = New EncoderParameter(Encoder.Quality, TempQuality)
            Using TempStream As IO.FileStream = IO.File.Create(TempFilename)
                TempImage.Save(TempStream, MyLibs.Graphics.GetJPEGImageCodecInfo, TempEncoderParameters)
            End Using
        Catch ex As Exception
            MyLibs.UI.ShowError("ClassLibFiles.SaveAsJpeg: Error: " & ex.Message & vbNewLine & "File: " & TempFilename)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a 32-bit TGA that keeps the image's own alpha channel: ClassTGA reads alpha from the
    ''' red channel of AlphaImage, so the alpha is first drawn as grey levels.
    ''' </summary>
    Sub SaveImageAsTga(ByVal TempImage As Image, ByVal TempFilename As String)
        Dim TempAlphaImage As New Bitmap(TempImage.Width, TempImage.Height)
        Using TempGraphics As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(TempAlphaImage)
            Dim TempAttributes As New ImageAttributes
            ' Rows are the source R, G, B, A and offset: red, green and blue take the source
            ' alpha, and the offset row makes the result opaque.
            TempAttributes.SetColorMatrix(New ColorMatrix(New Single()() {
                New Single() {0, 0, 0, 0, 0}, New Single() {0, 0, 0, 0, 0}, New Single() {0, 0, 0, 0, 0},
                New Single() {1, 1, 1, 0, 0}, New Single() {0, 0, 0, 1, 1}}))
            TempGraphics.DrawImage(TempImage, New Rectangle(0, 0, TempImage.Width, TempImage.Height), 0, 0, TempImage.Width, TempImage.Height, GraphicsUnit.Pixel, TempAttributes)
        End Using
        Dim TempTGA As New ClassTGA With {.RGBImage = TempImage, .AlphaImage = TempAlphaImage}
        TempTGA.SaveTGAFile(TempFilename)
        TempAlphaImage.Dispose()
    End Sub

    ''' <summary>
    ''' Keeps the image's alpha channel (DXT5, "-bc3").
    ''' </summary>
    Sub SaveImageAsDDSFile(ByVal TempFilename As String, ByVal TempImage As Image)
        SaveImageAsTga(TempImage, MyCode.Main(True) & "TempDDSFile.tga")
        MyLibs.Graphics.NVidiaTools.ConvertTgaToDDS(MyCode.Main(True) & "TempDDSFile.tga", TempFilename)
        IO.File.Delete(MyCode.Main(True) & "TempDDSFile.tga")
    End Sub

    ''' <summary>
    ''' The alpha channel is taken from the red channel of TempAlphaImage, which must have the size
    ''' of TempImage.
    ''' </summary>
    Sub SaveDDSFile(ByVal TempFilename As String, ByVal TempImage As Image, ByVal TempAlphaImage As Image)
        Dim TempTGA As New ClassTGA With {.RGBImage = TempImage, .AlphaImage = TempAlphaImage}
        TempTGA.SaveTGAFile(MyCode.Main(True) & "TempDDSFile.tga")
        MyLibs.Graphics.NVidiaTools.ConvertTgaToDDS(MyCode.Main(True) & "TempDDSFile.tga", TempFilename)
        IO.File.Delete(MyCode.Main(True) & "TempDDSFile.tga")
    End Sub

    ''' <summary>
    ''' False for the characters Windows forbids in file names (control characters and \ / : * ? "
    ''' &lt; &gt; |), written out because Mono's list holds only "/" and the null character.
    ''' Backspace is let through so it still edits a text box.
    ''' </summary>
    Function IsCharAllowsForFilename(ByVal TempCharacter As Char) As Boolean
        Return TempCharacter = ControlChars.Back OrElse Not (AscW(TempCharacter) < 32 OrElse "\/:*?""<>|".Contains(TempCharacter))
    End Function

End Class
