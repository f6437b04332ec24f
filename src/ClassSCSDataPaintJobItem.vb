' Describes one paint job and writes its base files to disk. The caller fills DefFilename,
' DefFileData, PaintJobBaseFolder, PaintJobBaseFolderForTobj, PaintJobFilenameNoExt and
' PaintJobImage, and then calls GenerateBaseContent. That call writes the def file and a tobj
' pointing at the DDS. It saves the image as a temporary TGA, converts it to DDS and deletes the
' TGA. Metallic content is handled by a separate object whose folder lies under DataPath.
Imports PhotoShop

Public Class ClassSCSDataPaintJobItem
    Private ReadOnly _DataPath As String = ""

    Public PaintJobFilenameNoExt As String = ""
    Public PaintJobBaseFolder As String = ""
    Public PaintJobBaseFolderForTobj As String = ""
    Public DefFileData As String = ""
    Public DefFilename As String = ""
    Private _PaintJobImage As System.Drawing.Image = Nothing

    Public MetallicData As ClassSCSDataMetallicPaint = Nothing

    Public ReadOnly Property DataPath As String
        Get
            Return _DataPath
        End Get
    End Property

    Public ReadOnly Property DefFolder As String
        Get
            Return GetDefFolderValue()
        End Get
    End Property

    Public Property PaintJobImage As System.Drawing.Image
        Get
            Return _PaintJobImage
        End Get
        Set(value As System.Drawing.Image)
            _PaintJobImage = value
        End Set
    End Property

    Public Sub New(TempDataPath As String)
        'set the path
        _DataPath = TempDataPath

        'metallic
        MetallicData = New ClassSCSDataMetallicPaint
        ' DataPath must end with a backslash: "C:\Job\" gives "C:\Job\Metallic\".
        MetallicData.Path = DataPath & "Metallic\"
    End Sub

    ''' <summary>
    ''' Disposing releases the image's native resources; the field is cleared so a second call does
    ''' nothing.
    ''' </summary>
    Public Sub ClearImages()
        'paint images
        If _PaintJobImage IsNot Nothing Then
            _PaintJobImage.Dispose()
            _PaintJobImage = Nothing
        End If
    End Sub

    Public Sub Save()
        ' Only the data path is checked here; when it is empty the message is shown and End stops
        ' the whole program.
        If _DataPath = "" Then
            MsgBox("ClassSCSDataPaintJobItem: Save: DataPath not set.")
            End
        End If
    End Sub

    Public Sub GenerateBaseContent()
        If Not IO.Directory.Exists(DefFolder) Then
            IO.Directory.CreateDirectory(DefFolder)
        End If

        If Not IO.Directory.Exists(PaintJobBaseFolder) Then
            IO.Directory.CreateDirectory(PaintJobBaseFolder)
        End If

        'Add the def file
        IO.File.WriteAllText(DefFilename, DefFileData)
        'add the tobj
        Dim TempData() As Byte = MyLibs.SCS.GetTobjFileWithHeader(PaintJobBaseFolderForTobj & PaintJobFilenameNoExt & ".dds", MyLibs.SourceFiles.GetResource("TobjHeader_Truck_Skin"))
        ' The tobj holds the DDS path relative to PaintJobBaseFolderForTobj, while the file itself
        ' is written to PaintJobBaseFolder on disk.
        IO.File.WriteAllBytes(PaintJobBaseFolder & PaintJobFilenameNoExt & ".tobj", TempData)

        'add the files
        MyLibs.Files.SaveImageAsTga(PaintJobImage, PaintJobBaseFolder & PaintJobFilenameNoExt & ".tga")

        ' The DDS is made from the TGA with the "-bc3" option, and the TGA is only an intermediate
        ' file, deleted right after.
        MyLibs.Graphics.NVidiaTools.ConvertTgaToDDS(PaintJobBaseFolder & PaintJobFilenameNoExt & ".tga", PaintJobBaseFolder & PaintJobFilenameNoExt & ".dds", "-bc3")
        IO.File.Delete(PaintJobBaseFolder & PaintJobFilenameNoExt & ".tga")
        ' Advances the shared progress display by 5 for each generated paint job.
        MyLibs.UI.IncreaseWorkProgressValue(5)
    End Sub

    Public Sub GenerateMetallicBaseContent()
        MetallicData.GenerateBaseContent()
    End Sub

    Private Function GetDefFolderValue() As String
        Dim TempString As String = ""

        If DefFilename <> "" Then
            ' Keeps everything up to and including the last backslash: "C:\def\truck.sii" gives
            ' "C:\def\"; a name with no backslash gives "" because LastIndexOf returns -1.
            TempString = DefFilename.Substring(0, DefFilename.LastIndexOf("\") + 1)
        End If

        Return TempString
    End Function
End Class
