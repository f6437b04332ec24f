''' <summary>
''' Represents one driver portrait with its sex, numeric UID and name, stored as a PNG whose file
''' name encodes all three, so Load parses exactly what GetFileName builds. The Library property
''' ties the driver to a library folder. Clearing it raises the change and deletion events, while
''' DeletedLibraryPath keeps the last folder so Delete can still find the file. Files are written
''' only when Modified is set, and Save then also flushes and drops any pending OriginalImage.
''' Photo128x128 composes a new bitmap on every read, which the caller is left to dispose.
''' </summary>
Public Class ClassDataModsDriversDriver
    Public UID As Integer = -1
    ''' <summary>
    ''' Holds the path of the last non-null library; it is not cleared when Library becomes Nothing,
    ''' which is what lets Delete locate the file afterwards.
    ''' </summary>
    Private DeletedLibraryPath As String = ""
    Private _Modified As Boolean = False
    Public Property Modified() As Boolean
        Get
            Return _Modified
        End Get
        Set(ByVal Value As Boolean)
            _Modified = Value
        End Set
    End Property
    Private _Library As ClassDataModsDriversLibrary = Nothing
    Public Property Library() As ClassDataModsDriversLibrary
        Get
            Return _Library
        End Get
        Set(ByVal value As ClassDataModsDriversLibrary)
            ' Events fire only on a real change: DriverChangedLibrary first, then DriverDeleted
            ' when the new value is Nothing.
            If _Library IsNot value Then
                _Library = value
                RaiseEvent DriverChangedLibrary(Me)
                If _Library Is Nothing Then
                    RaiseEvent DriverDeleted(Me)
                End If
                If _Library IsNot Nothing Then
                    DeletedLibraryPath = _Library.Path
                End If
            End If
        End Set
    End Property
    Private _Name As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property
    Private _Photo As Image
    Public Property Photo() As Image
        Get
            Return _Photo
        End Get
        Set(ByVal Value As Image)
            _Photo = Value
        End Set
    End Property
    Public ReadOnly Property Photo128x128() As Image
        Get
            Return GetPhoto128x128()
        End Get
    End Property
    Public Enum ESex
        Male
        Female
    End Enum
    Private _Sex As ESex = ESex.Male
    Public Property Sex() As ESex
        Get
            Return _Sex
        End Get
        Set(ByVal Value As ESex)
            _Sex = Value
        End Set
    End Property
    Public ReadOnly Property FileName() As String
        Get
            Return GetFileName()
        End Get
    End Property
    Public OriginalImage As ClassOriginalImage = Nothing
    Public Event DriverDeleted(ByRef TempDriver As ClassDataModsDriversDriver)
    Public Event DriverChangedLibrary(ByRef TempDriver As ClassDataModsDriversDriver)
    ''' <summary>
    ''' Parses names built by GetFileName. A first character of '+' means female and anything else
    ''' male. The UID sits between character 1 and the first dot, and the name between the first and
    ''' last dot. For '+12.Rookie.Jr.Png' this gives Female, UID 12 and name 'Rookie.Jr'.
    ''' </summary>
    Public Sub Load(ByVal TempFile As String)
        Dim TempFileName As String = MyLibs.Files.GetFileNoPath(TempFile)
        If TempFileName.Substring(0, 1) = "+" Then
            Sex = ESex.Female
        Else
            Sex = ESex.Male
        End If
        Dim TempUID As String = TempFileName.Substring(1, TempFileName.IndexOf(".") - 1)
        Dim TempName As String = TempFileName.Substring(TempFileName.IndexOf(".") + 1, TempFileName.LastIndexOf(".") - TempFileName.IndexOf(".") - 1)
        ' The file-backed bitmap is copied and then disposed so the PNG is not kept open, which
        ' lets Save delete or overwrite it later.
        Dim BMP As New Bitmap(TempFile.Replace("\", IO.Path.DirectorySeparatorChar))
        Photo = New Bitmap(BMP)
        BMP.Dispose()
        Me.Name = TempName
        ' Val yields 0 when the UID text has no leading number.
        UID = Val(TempUID)
    End Sub
    Public Sub Save()
        ' Only edited drivers touch the PNG; the original image is flushed either way.
        If Modified Then
            ' Library must be set here, since the target folder comes from it.
            Dim TempFilename As String = Library.Path & FileName
            If IO.File.Exists(TempFilename) Then
                IO.File.Delete(TempFilename)
            End If
            MyData.Mods.Drivers.AllLibraries.EraseDriverFileByUID(UID)
            ' A clone is saved and disposed, leaving Photo itself untouched.
            Dim PhotoClone As Image = CType(Photo.Clone, Image)
            PhotoClone.Save(TempFilename.Replace("\", IO.Path.DirectorySeparatorChar), Imaging.ImageFormat.Png)
            PhotoClone.Dispose()
        End If
        ' Any pending original image is saved under the UID and released, then the edit flag is
        ' reset without going through the property.
        SaveOriginalImage()
        OriginalImage = Nothing
        Me._Modified = False
    End Sub
    Public Sub SaveAs(ByVal TempFilePath As String)
        Dim TempFilename As String = TempFilePath & Me.FileName
        Dim PhotoClone As Image = CType(Me.Photo.Clone, Image)
        PhotoClone.Save(TempFilename, Imaging.ImageFormat.Png)
        PhotoClone.Dispose()
    End Sub
    Public Sub Delete()
        ' Uses DeletedLibraryPath rather than Library, which may already be Nothing by now. The
        ' file goes to the recycle bin, with dialogs shown only on errors.
        Dim TempFilename As String = DeletedLibraryPath & FileName
        If IO.File.Exists(TempFilename) Then
            My.Computer.FileSystem.DeleteFile(TempFilename, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
        End If
        ' A fresh ClassOriginalImage is pointed at the 'Original Images' folder with the UID as
        ' its name, the same name SaveOriginalImage assigns, just so it can be deleted.
        OriginalImage = New ClassOriginalImage(MyData.Mods.Drivers.Path & "Original Images\", UID.ToString, ClassOriginalImage.EImageType.Jpg)
        OriginalImage.DeleteImage()
    End Sub
    Public Sub SaveOriginalImage()
        If OriginalImage IsNot Nothing Then
            OriginalImage.FilenameNoExtension = UID.ToString
            OriginalImage.Save()
        End If
    End Sub
    Public Sub DeleteOriginalImage()
        If OriginalImage IsNot Nothing Then
            OriginalImage.DeleteImage()
        End If
    End Sub
    ''' <summary>
    ''' Inverse of Load: male gives '-' and female '+', followed by the UID, the name and '.Png'. A
    ''' female driver with UID 12 named 'Rookie' yields '+12.Rookie.Png'.
    ''' </summary>
    Private Function GetFileName() As String
        Dim Output As String = ""
        Select Case Sex
            Case ESex.Male : Output &= "-"
            Case Else : Output &= "+"
        End Select
        Output &= UID.ToString & "." & Name & ".Png"
        Return Output
    End Function
    ''' <summary>
    ''' Draws the photo scaled to 96x96 at the top-left of a copy of the DriversAlpha resource and
    ''' returns that copy. The graphics and the photo copy are disposed here, but the returned
    ''' bitmap belongs to the caller.
    ''' </summary>
    Private Function GetPhoto128x128() As Image
        Dim BackBitmap As Bitmap
        BackBitmap = New Bitmap(My.Resources.DriversAlpha)
        Dim FrontBitmap As Bitmap
        FrontBitmap = New Bitmap(_Photo)
        Dim BackBitmapGraphics As Graphics
        BackBitmapGraphics = System.Drawing.Graphics.FromImage(BackBitmap)
        BackBitmapGraphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        BackBitmapGraphics.DrawImage(FrontBitmap, 0, 0, 96, 96)
        BackBitmapGraphics.Dispose()
        FrontBitmap.Dispose()
        Return BackBitmap
    End Function
End Class
