' Stores metallic paint settings in a text file and a flake image in a PNG, both inside Path, and
' turns them into game textures. Load and Save work as a pair through a keyword-line, value-line
' format. The flake image is read lazily from disk the first time it is asked for.
' GenerateBaseContent writes a .tobj that points at a .dds and builds that .dds from the flake
' image.
Imports System.IO

Public Class ClassSCSDataMetallicPaint

    ' Source file content
    Public Path As String = ""

    ' Data file content
    Public MetallicColor As Color = Color.FromArgb(255, 128, 128, 255)
    Public FlakeColor As Color = Color.FromArgb(255, 255, 255, 255)
    Public FlipStrength As Double = 1
    Public FlakeScale As Integer = 30
    Public FlakeShininess As Integer = 25
    Public FlakeDensity As Double = 0.5
    Public FlakeRolloff As Double = 4

    ' Metallic Image
    Private _FlakeImage As Image = Nothing

    ' Metallic paint's name
    Public MetallicName As String = ""

    ' Metallic paint's folder
    Public MetallicBaseFolder As String = ""
    Public MetallicBaseFolderForTobj As String = ""

    ' --------------------------
    ' Default Values
    ' --------------------------

    Public Shared DefaultValueMetallicColor As Color = Color.FromArgb(255, 128, 128, 255)
    Public Shared DefaultValueFlakeColor As Color = Color.FromArgb(255, 255, 255, 255)

    ' --------------------------
    ' Properties
    ' --------------------------

    Public ReadOnly Property DataFilename() As String
        Get
            Return "Metallic.txt"
        End Get
    End Property

    Public ReadOnly Property ImageFilename() As String
        Get
            Return "Metallic.png"
        End Get
    End Property

    Public Property FlakeImage() As Image
        Get
            Return GetValueFlakeImage()
        End Get
        Set(ByVal Value As Image)
            ' Assigning a new image recycles the old PNG at once, so the getter cannot reload a
            ' stale file before the next Save.
            If File.Exists(Path & ImageFilename) Then
                MyLibs.Files.SendFileToRecycleBin(Path & ImageFilename)
            End If
            _FlakeImage = Value
        End Set
    End Property

    ' --------------------------
    ' Procedures
    ' --------------------------

    Public Sub ResetToDefaultValues()
        ' Copies the five numeric settings from a fresh instance, so the defaults live only in the
        ' field initialisers. The colours, name and folders are left unchanged.
        Dim MyDefaultDataPlayerLogo As New ClassSCSDataMetallicPaint
        FlipStrength = MyDefaultDataPlayerLogo.FlipStrength
        FlakeScale = MyDefaultDataPlayerLogo.FlakeScale
        FlakeShininess = MyDefaultDataPlayerLogo.FlakeShininess
        FlakeDensity = MyDefaultDataPlayerLogo.FlakeDensity
        FlakeRolloff = MyDefaultDataPlayerLogo.FlakeRolloff
        MyDefaultDataPlayerLogo = Nothing
    End Sub

    Public Sub Load()
        ' A missing data file leaves every field at its current value.
        If File.Exists(Path & DataFilename) Then
            Dim MyLines() As String = File.ReadAllLines(Path & DataFilename)
            ReadDataLines(MyLines.ToList)
        End If
    End Sub

    Public Sub Save()
        If Path <> "" Then
            If Not Directory.Exists(Path) Then
                Directory.CreateDirectory(Path)
            End If
            If File.Exists(Path & DataFilename) Then
                File.Delete(Path & DataFilename)
            End If
            ' Values are written with ToString and read back with CDbl/CInt, so both sides use the
            ' current culture's number format.
            File.WriteAllLines(Path & DataFilename, GetDataLines)
            ' The getter may load the PNG from disk here, before that file is deleted below. No
            ' image at all removes any old PNG.
            If FlakeImage IsNot Nothing Then
                If File.Exists(Path & ImageFilename) Then
                    File.Delete(Path & ImageFilename)
                End If
                ' The copy is what gets saved and disposed, and the held image stays open for
                ' later use.
                Dim MyClonedImage = New Bitmap(_FlakeImage)
                MyClonedImage.Save((Path & ImageFilename).Replace("\", IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Png)
                MyClonedImage.Dispose()
            ElseIf File.Exists(Path & ImageFilename) Then
                File.Delete(Path & ImageFilename)
            End If
        Else
            MsgBox("ClassDataSCSMetallicPaint: Save: Path not set.")
        End If
    End Sub

    ''' <summary>
    ''' The .tobj names the .dds by MetallicBaseFolderForTobj, while the files themselves are
    ''' written under MetallicBaseFolder. FlakeImage must be available, because a new Bitmap is
    ''' built from it.
    ''' </summary>
    Public Sub GenerateBaseContent()
        If Not Directory.Exists(MetallicBaseFolder) Then
            Directory.CreateDirectory(MetallicBaseFolder)
        End If
        Dim MyTobjFilePath As String = MetallicBaseFolderForTobj & MetallicName & ".dds"
        Dim MyTobjFile As Byte() = MyLibs.SCS.GetTobjFileWithHeader(MyTobjFilePath, MyLibs.SourceFiles.GetResource("TobjHeader_Flake_Noise"))
        File.WriteAllBytes(MetallicBaseFolder & MetallicName & ".tobj", MyTobjFile)
        Dim MyImage As Image = New Bitmap(FlakeImage)
        ' A fixed temporary TGA in the mods folder feeds the DDS converter and is deleted
        ' afterwards.
        MyLibs.Files.SaveImageAsTga(MyImage, MyData.Mods.Path & "TempFlakeNoise.tga")
        MyLibs.Graphics.NVidiaTools.ConvertTgaToDDS(MyData.Mods.Path & "TempFlakeNoise.tga", MetallicBaseFolder & MetallicName & ".dds", "-rgb")
        File.Delete(MyData.Mods.Path & "TempFlakeNoise.tga")
        MyImage.Dispose()
        MyImage = Nothing
    End Sub

    Private Function GetValueFlakeImage() As Image
        GetValueFlakeImage = Nothing
        If _FlakeImage IsNot Nothing Then
            GetValueFlakeImage = _FlakeImage
        ElseIf File.Exists(Path & ImageFilename) Then
            _FlakeImage = MyLibs.Files.LoadImage(Path & ImageFilename)
            GetValueFlakeImage = _FlakeImage
        End If
    End Function

    ''' <summary>
    ''' Each setting is written as two lines, for example "[FlakeScale]" followed by "30". Colours
    ''' are written as hex ABGR.
    ''' </summary>
    Private Function GetDataLines() As List(Of String)
        Return New List(Of String) From {"[MetallicColor]", MyLibs.Graphics.GetHexColorFromABGR(MetallicColor, True),
                "[FlakeColor]", MyLibs.Graphics.GetHexColorFromABGR(FlakeColor, True),
                "[FlipStrength]", FlipStrength.ToString,
                "[FlakeScale]", FlakeScale.ToString,
                "[FlakeShininess]", FlakeShininess.ToString,
                "[FlakeDensity]", FlakeDensity.ToString,
                "[FlakeRolloff]", FlakeRolloff.ToString}
    End Function

    ''' <summary>
    ''' Each known keyword takes the next line as its value and skips past it. The keywords may come
    ''' in any order, and keywords that never appear keep their current values.
    ''' </summary>
    Private Sub ReadDataLines(ByVal TempLines As List(Of String))
        Dim i = 0
        While i < TempLines.Count
            Dim CurrentLine As String = TempLines(i)
            Select Case CurrentLine
                Case "[MetallicColor]"
                    MetallicColor = MyLibs.Graphics.GetColorFromHexABGR(TempLines(i + 1)) : i += 1
                Case "[FlakeColor]"
                    FlakeColor = MyLibs.Graphics.GetColorFromHexABGR(TempLines(i + 1)) : i += 1
                Case "[FlipStrength]"
                    FlipStrength = CDbl(TempLines(i + 1)) : i += 1
                Case "[FlakeScale]"
                    FlakeScale = CInt(TempLines(i + 1)) : i += 1
                Case "[FlakeShininess]"
                    FlakeShininess = CInt(TempLines(i + 1)) : i += 1
                Case "[FlakeDensity]"
                    FlakeDensity = CDbl(TempLines(i + 1)) : i += 1
                Case "[FlakeRolloff]"
                    FlakeRolloff = CDbl(TempLines(i + 1)) : i += 1
                ' Reading stops at the first unknown line, so fields read before it keep their new
                ' values.
                Case Else
                    MyLibs.UI.ShowError("ClassDataSCSMetallicPaint: ReadDataLines: Unknown Keyword: " & TempLines(i))
                    Exit Sub
            End Select
            i += 1
        End While
    End Sub

End Class
