' Describes one paint job and generates its game files. GenerateBaseContent hands each item to its
' own generator, plus its metallic data when metallic paint is on, and then builds the icon's
' material, .tobj and .dds. ClearImages disposes the icon and every item's images. The data path
' is fixed when the object is constructed.
Imports System.IO
Public Class ClassSCSDataPaintJob

    Private ReadOnly _DataPath As String = ""
    Public Name As String = ""
    Public IconFileNameNoExt As String = ""
    Public IconBaseFolder As String = ""
    Public IconBaseFolderForTobj As String = ""
    Public BaseColor As Color = Color.FromArgb(255, 51, 51, 191)
    Public UseMetallicPaint As Boolean = False
    Public UnlockLevel As Integer = 1
    Public Price As Integer = 1000

    Private _IconImage As Image = Nothing
    Public Items As New List(Of ClassSCSDataPaintJobItem)

    Public Property IconImage() As Image
        Get
            Return _IconImage
        End Get
        Set(ByVal Value As Image)
            _IconImage = Value
        End Set
    End Property

    Public ReadOnly Property DataPath() As String
        Get
            Return _DataPath
        End Get
    End Property

    Public ReadOnly Property DataFilename() As String
        Get
            Return "PaintJob.txt"
        End Get
    End Property

    Public Sub New(ByVal TempDataPath As String)
        _DataPath = TempDataPath
    End Sub

    Public Sub Save()
        If _DataPath = "" Then
            MsgBox("ClassSCSDataPaintJob: Save: DataPath not set.")
            End
        End If
    End Sub

    ''' <summary>
    ''' Items are skipped once work is cancelled, but the icon is still generated after the loop.
    ''' </summary>
    Public Sub GenerateBaseContent()
        For Each TempItem In Items
            If Not MyLibs.UI.WorkCanceled Then
                TempItem.GenerateBaseContent()
                If UseMetallicPaint Then
                    TempItem.MetallicData.GenerateBaseContent()
                End If
            End If
        Next
        GenerateBaseContentIcon()
    End Sub

    Public Sub ClearImages()
        If _IconImage IsNot Nothing Then
            _IconImage.Dispose()
            _IconImage = Nothing
        End If
        For Each TempItem In Items
            TempItem.ClearImages()
        Next
    End Sub

    ''' <summary>
    ''' Advances work progress three times: after the material, after the .tobj, and after the .dds.
    ''' </summary>
    Private Sub GenerateBaseContentIcon()
        If Not Directory.Exists(IconBaseFolder) Then
            Directory.CreateDirectory(IconBaseFolder)
        End If
        ' Fills the material template with category "ui" and the job Name. The .mat is named after
        ' Name, while the .tobj and .dds use IconFileNameNoExt.
        Dim MyScsMaterialContent As String = MyLibs.SourceFiles.GetResource("ScsMaterial_mat")
        MyScsMaterialContent = MyScsMaterialContent.Replace("[Category]", "ui")
        MyScsMaterialContent = MyScsMaterialContent.Replace("[Filename]", Name)
        File.WriteAllText(IconBaseFolder & Name & ".mat", MyScsMaterialContent)
        MyLibs.UI.IncreaseWorkProgressValue(1)
        Dim MyTobjFilePath As String = IconBaseFolderForTobj & IconFileNameNoExt & ".dds"
        Dim MyTobjFile As Byte() = MyLibs.SCS.GetTobjFileWithHeader(MyTobjFilePath, MyLibs.SourceFiles.GetResource("TobjHeader_Basic"))
        File.WriteAllBytes(IconBaseFolder & IconFileNameNoExt & ".tobj", MyTobjFile)
        MyLibs.UI.IncreaseWorkProgressValue(1)
        Dim MyIconImage As Image = IconImage
        ' 256x64 canvas. The base colour fills a 150x54 band starting at y=4, and the icon is
        ' stretched over that same band, so transparent icon pixels show the paint colour.
        Dim MyPlayerLogoBitmap As New Bitmap(256, 64)
        Dim MyGraphics As Graphics = System.Drawing.Graphics.FromImage(MyPlayerLogoBitmap)
        MyLibs.Graphics.SetGraphicsQuality(MyGraphics)
        MyGraphics.Clear(Color.Transparent)
        Using MyBrush As New SolidBrush(BaseColor)
            MyGraphics.FillRectangle(MyBrush, New Rectangle(0, 4, 150, 54))
        End Using
        MyGraphics.DrawImage(MyIconImage, New Rectangle(0, 4, 150, 54), New Rectangle(0, 0, MyIconImage.Width, MyIconImage.Height), GraphicsUnit.Pixel)
        MyGraphics.Dispose()
        MyGraphics = Nothing
        MyLibs.Files.SaveImageAsTga(MyPlayerLogoBitmap, MyData.Mods.Path & "TempIcon.tga") ' Save temp tga file for dds converter
        ' Converts the temporary TGA to a BC3-compressed .dds.
        MyLibs.Graphics.NVidiaTools.ConvertTgaToDDS(MyData.Mods.Path & "TempIcon.tga", IconBaseFolder & IconFileNameNoExt & ".dds", "-bc3")
        File.Delete(MyData.Mods.Path & "TempIcon.tga") ' Delete the temp tga file as it is not needed any longer
        MyPlayerLogoBitmap.Dispose()
        MyPlayerLogoBitmap = Nothing
        MyLibs.UI.IncreaseWorkProgressValue(1)
    End Sub

End Class
