''' <summary>
''' Keeps one image file plus a side text file of key/value pairs, both named Path &amp;
''' FilenameNoExtension with an image extension or ".txt". Load only reads the key/value file and
''' drops the cached image; the image itself is read lazily on first access to MyImage. Save writes
''' the image only after SetImage marked it changed, then rewrites the text file or recycles it when
''' no data remains. ImageType picks both the extension and the save format, so changing it
''' redirects where the image is read and written.
''' </summary>
Public Class ClassOriginalImage

    '      Definitions
    '   --------------------
    Public Enum EImageType
        Jpg
        Png
    End Enum


    '      Properties
    '   --------------------
    Private ReadOnly _Path As String = ""
    Private _FilenameNoExtension As String = ""
    ''' <summary>
    ''' Set only by SetImage; an image merely loaded through MyImage is never written back.
    ''' </summary>
    Private MyImageChanged As Boolean = False
    Private _MyImage As Image = Nothing
    ''' <summary>
    ''' SetData never stores an empty value, so an absent key and an empty value look the same
    ''' through GetData.
    ''' </summary>
    Private Data As New Dictionary(Of String, String)
    Public ImageType As EImageType = ClassOriginalImage.EImageType.Jpg

    '    Getter & Setter
    '   --------------------
    '         Getter
    Public ReadOnly Property Path As String
        Get
            Return _Path
        End Get
    End Property
    Public ReadOnly Property DataFilename As String
        Get
            ' Path "C:\lib\" and name "5.Original Image" give "C:\lib\5.Original Image.txt".
            Return Path & FilenameNoExtension & ".txt"
        End Get
    End Property
    Public Property FilenameNoExtension As String
        Get
            Return _FilenameNoExtension
        End Get
        Set(value As String)
            _FilenameNoExtension = value
        End Set
    End Property
    Public ReadOnly Property ImageFilename As String
        Get
            Return GetValueImageFilename()
        End Get
    End Property
    Public ReadOnly Property MyImage As Image
        Get
            Return GetValueMyImage()
        End Get
    End Property
    Public ReadOnly Property Clone As ClassOriginalImage
        Get
            Return GetValueClone()
        End Get
    End Property

    '      New
    '   --------------------
    Public Sub New(ByVal TempPath As String, Optional ByVal TempFilenameNoExtension As String = "", Optional ByVal TempImageType As EImageType = EImageType.Jpg)
        ImageType = TempImageType
        _Path = TempPath
        _FilenameNoExtension = TempFilenameNoExtension
        If _FilenameNoExtension = "" Then _FilenameNoExtension = "ModImageOriginal"
        ' Only the key/value file is read here; the image waits for MyImage.
        Load()
    End Sub


    '     Public Function
    '   --------------------
    Public Shared Function EImageTypeValueFromString(ByVal TempString As String) As ClassOriginalImage.EImageType
        ' Case-sensitive; text that is not an enum name throws ArgumentException.
        Return [Enum].Parse(GetType(ClassOriginalImage.EImageType), TempString)
    End Function
    Public Shared Function DoesOriginalExist(ByVal TempPath As String, ByVal TempFilenameNoExtension As String) As Boolean
        Dim TempValue As Boolean = False

        ' Looks only for the .jpg extension, whatever the image type.
        If IO.File.Exists(TempPath & TempFilenameNoExtension & ".jpg") Then TempValue = True

        Return TempValue
    End Function
    Public Sub SetImage(ByVal TempImage As Image)
        ' Stores the caller's image object as given and flags it for the next Save.
        _MyImage = TempImage
        MyImageChanged = True
    End Sub
    Public Sub DeleteImage()
        If _MyImage IsNot Nothing Then
            _MyImage.Dispose()
            _MyImage = Nothing
            MyImageChanged = False
        End If

        If IO.File.Exists(ImageFilename) Then IO.File.Delete(ImageFilename)
        If IO.File.Exists(DataFilename) Then IO.File.Delete(DataFilename)
    End Sub
    Public Sub Load()
        Data = New Dictionary(Of String, String)
        _MyImage = Nothing
        If IO.File.Exists(DataFilename) Then
            Dim TempData() As String = IO.File.ReadAllLines(DataFilename)
            ' Lines come in pairs, a bracketed key then its value: "[Width]", "640" gives
            ' Data("Width") = "640". Substring drops the first and last character, a trailing odd
            ' line is ignored by stopping at Count - 2, and a repeated key makes Add throw.
            For i As Integer = 0 To TempData.Count - 2 Step 2
                Data.Add(TempData(i).Substring(1, TempData(i).Length - 2), TempData(i + 1))
            Next
        End If
    End Sub
    Public Sub Save()
        ' Going through MyImage loads an existing file, so an untouched image on disk is kept
        ' rather than deleted.
        If MyImage IsNot Nothing Then
            If MyImageChanged = True Then
                If Not IO.Directory.Exists(_Path) Then IO.Directory.CreateDirectory(_Path)
                Select Case ImageType
                    Case EImageType.Jpg
                        MyLibs.Files.SaveAsJpeg(_MyImage, ImageFilename, 100)
                    Case Else
                        _MyImage.Save(ImageFilename.Replace("\", IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Png)
                End Select
            End If
            MyImageChanged = False
        Else
            ' Removes both files; the data file is written again just below if any data remains.
            DeleteImage()
        End If


        If GetDataLines.Count > 0 Then
            IO.File.WriteAllLines(DataFilename, GetDataLines)
        Else
            ' An empty data set moves the file to the recycle bin instead of leaving an empty
            ' file.
            If IO.File.Exists(DataFilename) Then MyLibs.Files.SendFileToRecycleBin(DataFilename)
        End If
    End Sub
    Public Sub SetData(ByVal TempKey As String, ByVal TempValue As String)
        If TempValue <> "" Then
            If Data.ContainsKey(TempKey) Then
                Data(TempKey) = TempValue
            Else
                Data.Add(TempKey, TempValue)
            End If
        Else
            If Data.ContainsKey(TempKey) Then Data.Remove(TempKey)
        End If
    End Sub
    Public Function GetData(ByVal TempKey As String) As String
        Dim TempValue As String = ""
        If Data.ContainsKey(TempKey) Then TempValue = Data(TempKey)
        Return TempValue
    End Function
    Public Function GetDataKeys() As List(Of String)
        Dim TempValue As New List(Of String)
        For Each TempItem In Data
            TempValue.Add(TempItem.Key)
        Next
        Return TempValue
    End Function


    '     Private Function
    '   --------------------
    Private Function GetValueClone() As ClassOriginalImage
        ' The constructor loads data from disk, which is then replaced by this instance's
        ' in-memory data; the cloned image goes through SetImage, so saving the clone writes it.
        Dim TempValue As New ClassOriginalImage(_Path, _FilenameNoExtension, ImageType)
        TempValue.Data = New Dictionary(Of String, String)
        For Each TempKey In GetDataKeys()
            TempValue.SetData(TempKey, GetData(TempKey))
        Next
        If MyImage IsNot Nothing Then
            TempValue.SetImage(MyImage.Clone)
        End If
        Return TempValue
    End Function
    Private Function GetDataLines() As List(Of String)
        Dim TempValue As New List(Of String)
        For Each TempItem In Data
            TempValue.Add("[" & TempItem.Key & "]")
            TempValue.Add(TempItem.Value)
        Next
        Return TempValue
    End Function
    Private Function GetValueImageFilename() As String
        Dim TempValue As String = ""

        ' Every type other than Jpg is treated as png.
        Select Case ImageType
            Case EImageType.Jpg
                TempValue = Path & FilenameNoExtension & ".jpg"
            Case Else
                TempValue = Path & FilenameNoExtension & ".png"
        End Select
        Return TempValue
    End Function
    Private Function GetValueMyImage() As Image
        Dim TempValue As Image = Nothing

        ' When the file is missing, Nothing is returned and nothing is cached, so the next access
        ' checks the disk again.
        If _MyImage Is Nothing Then
            If IO.File.Exists(ImageFilename) Then
                _MyImage = MyLibs.Files.LoadImage(ImageFilename)
                TempValue = _MyImage
            End If
        Else
            TempValue = _MyImage
        End If

        Return TempValue
    End Function
End Class
