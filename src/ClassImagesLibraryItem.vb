''' <summary>
''' Models one library entry kept on disk as files sharing the prefix Path &amp; FileIndex: a
''' user-data text file, an original image managed by ClassOriginalImage, and an optional edited
''' image. Load creates or renames the original image and loads its data, then reads the user-data
''' text (which may change ImageType), then the edited image. Save writes the text, then the
''' original, then the edited image. ImageType is held here and in OriginalImage together, so
''' OriginalImage must exist before the type is assigned. Path is concatenated directly, so it needs
''' a trailing separator for the files to land inside it.
''' </summary>
Public Class ClassImagesLibraryItem

    '      Properties
    '   --------------------
    Public Path As String = ""
    Public FileIndex As Integer = -1
    'raw data, can not be edited
    Public OriginalImage As ClassOriginalImage = Nothing
    'edited image. Is null if no edited image is available
    Public EditedImage As Image = Nothing
    Public UserData As New Dictionary(Of String, String)
    ''' <summary>
    ''' Mirrors OriginalImage.ImageType; the property setter keeps both in step, while GetValueClone
    ''' writes this field directly.
    ''' </summary>
    Private _ImageType As ClassOriginalImage.EImageType = ClassOriginalImage.EImageType.Jpg

    '    Getter & Setter
    '   --------------------
    '         Getter
    Public ReadOnly Property FileNameRaw As String
        Get
            Return Path & FileIndex.ToString
        End Get
    End Property
    Public ReadOnly Property FileNameRawNoPath As String
        Get
            Return FileIndex.ToString
        End Get
    End Property
    Public ReadOnly Property FileNameEditedImage As String
        Get
            ' With Path "C:\lib\", index 5 and type Png this gives "C:\lib\5.Edited.png"; the
            ' extension follows ImageType, so changing the type points at a different file.
            Return Path & FileIndex.ToString & ".Edited." & ImageType.ToString.ToLower
        End Get
    End Property
    Public Property ImageType As ClassOriginalImage.EImageType
        Get
            Return _ImageType
        End Get
        Set(value As ClassOriginalImage.EImageType)
            _ImageType = value
            ' Writes the type through to OriginalImage, which throws if OriginalImage is Nothing;
            ' ReadData only reaches this after Load has created it.
            OriginalImage.ImageType = value
        End Set
    End Property
    Public ReadOnly Property Clone As ClassImagesLibraryItem
        Get
            Return GetValueClone()
        End Get
    End Property

    '     Public Function
    '   --------------------
    Public Sub Load()

        If OriginalImage Is Nothing Then
            OriginalImage = New ClassOriginalImage(Path, FileNameRawNoPath & ".Original Image", ImageType)
        End If

        ' Reassigned on every Load so an existing OriginalImage follows the current FileIndex.
        OriginalImage.FilenameNoExtension = FileNameRawNoPath & ".Original Image"
        OriginalImage.Load()

        If IO.File.Exists(FileNameRaw & ".User Data.txt") = True Then
            'counters etc

            Dim TempLines As List(Of String) = IO.File.ReadAllLines(FileNameRaw & ".User Data.txt").ToList
            ' Running after OriginalImage.Load is enough, because the original image is only read
            ' lazily through MyImage, whose file name uses the ImageType set here.
            ReadData(TempLines)
        End If

        If IO.File.Exists(FileNameEditedImage) Then
            'image file formats

            EditedImage = MyLibs.Files.LoadImage(FileNameEditedImage)
        End If
    End Sub
    Public Sub Save()

        Dim TempLines As List(Of String) = GetData()

        If Not IO.Directory.Exists(Path) Then
            IO.Directory.CreateDirectory(Path)
        End If

        If IO.File.Exists(FileNameRaw & ".User Data.txt") = True Then IO.File.Delete(FileNameRaw & ".User Data.txt")
        IO.File.WriteAllLines(FileNameRaw & ".User Data.txt", TempLines)

        OriginalImage.FilenameNoExtension = FileNameRawNoPath & ".Original Image"
        OriginalImage.Save()

        'save the edited file
        If EditedImage IsNot Nothing Then
            'image file formats
            Select Case ImageType
                Case ClassOriginalImage.EImageType.Jpg
                    MyLibs.Files.SaveAsJpeg(EditedImage, FileNameEditedImage, 100)
                Case ClassOriginalImage.EImageType.Png
                    EditedImage.Save(FileNameEditedImage.Replace("\", IO.Path.DirectorySeparatorChar))
                Case Else
                    ' An unknown type only reports the error; no edited image file is written.
                    MyLibs.UI.ShowError("ClassImagesLibraryItem.Save: Unknown Image Type: " & ImageType.ToString)
            End Select


        Else
            'delete files
            DeleteImageFiles()
        End If
    End Sub
    ''' <summary>
    ''' Removes every file of the item: user data, the original image under the current ImageType
    ''' extension only, the "&lt;index&gt;.Original Image.txt" name that ClassOriginalImage also
    ''' uses for its key/value file, and the edited image.
    ''' </summary>
    Public Sub DeleteDataFiles()
        'delete text files, so original and edited

        If IO.File.Exists(FileNameRaw & ".User Data.txt") Then
            IO.File.Delete(FileNameRaw & ".User Data.txt")
        End If
        If IO.File.Exists(FileNameRaw & ".Original Image." & ImageType.ToString.ToLower) Then
            IO.File.Delete(FileNameRaw & ".Original Image." & ImageType.ToString.ToLower)
        End If
        'for older versions
        If IO.File.Exists(FileNameRaw & ".Original Image.txt") Then
            IO.File.Delete(FileNameRaw & ".Original Image.txt")
        End If
        If IO.File.Exists(FileNameEditedImage) Then
            IO.File.Delete(FileNameEditedImage)
        End If
    End Sub
    ''' <summary>
    ''' Same removals as DeleteDataFiles but keeps the user-data text file.
    ''' </summary>
    Public Sub DeleteImageFiles()
        'delete image files, so edited

        If IO.File.Exists(FileNameRaw & ".Original Image." & ImageType.ToString.ToLower) Then
            IO.File.Delete(FileNameRaw & ".Original Image." & ImageType.ToString.ToLower)
        End If
        'for older versions
        If IO.File.Exists(FileNameRaw & ".Original Image.txt") Then
            IO.File.Delete(FileNameRaw & ".Original Image.txt")
        End If
        If IO.File.Exists(FileNameEditedImage) Then
            IO.File.Delete(FileNameEditedImage)
        End If
    End Sub


    '     Private Function
    '   --------------------
    Private Function GetValueClone() As ClassImagesLibraryItem
        ' Requires OriginalImage to be set; its Clone gives the copy its own image and data.
        ' _ImageType is set directly so the setter does not touch the cloned OriginalImage, which
        ' already carries the type.
        Dim TempValue As New ClassImagesLibraryItem With {
            .Path = Path,
            .FileIndex = FileIndex,
            .OriginalImage = OriginalImage.Clone
            }
        TempValue._ImageType = _ImageType
        If EditedImage IsNot Nothing Then TempValue.EditedImage = EditedImage.Clone
        For Each UserItem In UserData
            TempValue.UserData.Add(UserItem.Key, UserItem.Value)
        Next
        Return TempValue
    End Function
    ''' <summary>
    ''' Each marker line is followed by its value line: "[UserDataKey]", "Count", "[UserDataValue]",
    ''' "3", "[ImageType]", "Png" adds Count=3 and sets Png. A value pairs with the latest key; a
    ''' marker on the last line reads past the end and throws, and Add throws if a key repeats or is
    ''' already in UserData.
    ''' </summary>
    Private Sub ReadData(ByRef TempLines As List(Of String))

        Dim TempKey As String = ""

        For i As Integer = 0 To TempLines.Count - 1
            Select Case TempLines(i)
                Case ""
                    'ignore
                Case "[UserDataKey]"
                    TempKey = TempLines(i + 1)
                    ' Skips the consumed value line so it is never matched as a marker.
                    i += 1
                Case "[UserDataValue]"
                    UserData.Add(TempKey, TempLines(i + 1))
                    i += 1
                Case "[ImageType]"
                    ' Enum.Parse is case-sensitive, so the text must match the enum names exactly
                    ' as GetData writes them.
                    ImageType = ClassOriginalImage.EImageTypeValueFromString(TempLines(i + 1))
                    i += 1
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Produces the format ReadData reads: a key/value marker pair per entry, with the image type
    ''' always last.
    ''' </summary>
    Private Function GetData() As List(Of String)
        Dim TempValue As New List(Of String)

        For Each TempUserData In UserData
            TempValue.Add("[UserDataKey]")
            TempValue.Add(TempUserData.Key)
            TempValue.Add("[UserDataValue]")
            TempValue.Add(TempUserData.Value)
        Next
        TempValue.Add("[ImageType]")
        TempValue.Add(ImageType.ToString)

        Return TempValue
    End Function
End Class
