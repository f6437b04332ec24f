' Keeps one mod's metadata (name, author, version, category, compatibility, description and image)
' and stores it in a folder as ModInfo.txt, ModDescription.txt and ModInfoImage.jpg. Load fills
' the object from such a folder, and Save writes it back, re-encoding the image only when ModImage
' was assigned after the last load or save. GenerateBaseFiles writes a description, an image and a
' manifest.sii built from an embedded template into a build folder. SendModToGame then zips a
' folder into the game's mod folder under the filtered name. Path is joined to file names with no
' separator, so it must already end with one.
Imports MyLibs
Imports MyData
Imports System.IO
Imports System.IO.Compression

Public Class ClassModInfo
    Public Enum ECompatibility
        NotSet = -1
        ATS = 0
        ETS2 = 1
        ATSETS2 = 2
    End Enum

    Public Enum ECategories
        Other
        Trucks
        Trailers
        Interiors
        TuningParts
        AITraffic
        Sounds
        PaintJobs
        Cargo
        Maps
        UI
        WeatherSetup
        Physics
        Graphics
        Models
        Movers
        Walkers
        Prefabs
    End Enum

    Public ReadOnly Property CompatibleVersion As String = Application.ProductVersion.ToString.Substring(0, 4)

    Private Const FilenameData As String = "ModInfo.txt"
    Private Const FilenameDescription As String = "ModDescription.txt"
    Private Const FilenameImage As String = "ModInfoImage.jpg"

    ''' <summary>
    ''' GenerateBaseFiles writes this image when ModImage is Nothing.
    ''' </summary>
    Public DefaultModImage As Image = Nothing
    ''' <summary>
    ''' Save writes this image under the name "ModImageOriginal" and then sets the field back to
    ''' Nothing, so each assigned original is written by at most one Save.
    ''' </summary>
    Public OriginalImage As ClassOriginalImage = Nothing

    ''' <summary>
    ''' The ModImage setter sets this flag, and Load and a successful image write clear it, so Save
    ''' re-encodes the JPEG only after a new assignment.
    ''' </summary>
    Private ModImageChanged As Boolean = False
    Private _ModImage As Image = Nothing
    Private _Path As String = ""
    Private _Compatibility As ECompatibility = ECompatibility.NotSet
    Private _Category As ECategories = ECategories.Other
    Private _Name As String = ""
    Private _Author As String = ""
    Private _Description As String = ""
    ''' <summary>
    ''' This default matches the "1.0" fallback that GetManifestText uses for an empty Version.
    ''' </summary>
    Private _Version As String = "1.0"

    Public Property ModImage() As Image
        Get
            Return _ModImage
        End Get
        Set(ByVal value As Image)
            _ModImage = value
            ' Any assignment counts as a change, including reassigning the same image or Nothing.
            ModImageChanged = True
        End Set
    End Property

    Public Property Path() As String
        Get
            Return _Path
        End Get
        Set(ByVal value As String)
            _Path = value
        End Set
    End Property

    Public Property Compatibility() As ECompatibility
        Get
            Return _Compatibility
        End Get
        Set(ByVal value As ECompatibility)
            _Compatibility = value
        End Set
    End Property

    Public Property Category() As ECategories
        Get
            Return _Category
        End Get
        Set(ByVal value As ECategories)
            _Category = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    Public Property Author() As String
        Get
            Return _Author
        End Get
        Set(ByVal value As String)
            _Author = value
        End Set
    End Property

    ''' <summary>
    ''' Becomes the manifest's package_name: letters and digits only, lowercased, at most 11
    ''' characters.
    ''' </summary>
    Public ReadOnly Property NameForPack() As String
        Get
            Return GetValueNameForPack()
        End Get
    End Property

    ''' <summary>
    ''' NameForPack is already at most 11 characters, so this always returns the same text.
    ''' </summary>
    Public ReadOnly Property NameForPackCharLimited() As String
        Get
            Return GetValueNameForPackCharLimited()
        End Get
    End Property

    ''' <summary>
    ''' Same filter as NameForPack without the 11-character cut; SendModToGame uses it for the
    ''' archive file name.
    ''' </summary>
    Public ReadOnly Property NameForPackCharUnlimited() As String
        Get
            Return GetValueNameForPackCharUnlimited()
        End Get
    End Property

    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property

    ''' <summary>
    ''' Description followed by a compatibility line; GenerateBaseFiles writes this text to
    ''' Description.txt.
    ''' </summary>
    Public ReadOnly Property DescriptionWithCompatibility() As String
        Get
            Return GetCompatibilityText()
        End Get
    End Property

    Public Property Version() As String
        Get
            Return _Version
        End Get
        Set(ByVal Value As String)
            _Version = Value
        End Set
    End Property

    ''' <summary>
    ''' A missing folder or missing file leaves the matching fields unchanged, so values already set
    ''' on this object survive a partial load.
    ''' </summary>
    Public Sub Load(ByVal TempPath As String)
        Dim TempFilename As String
        Dim TempLines() As String

        ' Path is stored even when the folder does not exist, so a later Save creates the folder
        ' there.
        Path = TempPath

        If Directory.Exists(Path) Then
            TempFilename = Path & FilenameData
            If File.Exists(TempFilename) Then
                TempLines = File.ReadAllLines(TempFilename)
                ReadDataFromLines(TempLines.ToList)
            End If

            TempFilename = Path & FilenameDescription
            If File.Exists(TempFilename) Then
                Description = File.ReadAllText(TempFilename)
            End If

            TempFilename = Path & FilenameImage
            If File.Exists(TempFilename) Then
                ' Writes the backing field and clears the flag, so a loaded image is not counted
                ' as changed and Save does not re-encode it.
                _ModImage = Files.LoadImage(TempFilename)
                ModImageChanged = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The data and description files are always rewritten, but ModInfoImage.jpg is kept unless a
    ''' new image was assigned or ModImage is Nothing.
    ''' </summary>
    Public Sub Save()
        'To make sure all can be saved properly, if the folder already exists, we start from scratch.
        If Directory.Exists(Path) Then
            If File.Exists(Path & FilenameData) Then File.Delete(Path & FilenameData)
            If File.Exists(Path & FilenameDescription) Then File.Delete(Path & FilenameDescription)
        Else
            Directory.CreateDirectory(Path)
        End If

        File.WriteAllLines(Path & FilenameData, GetDataLines)
        File.WriteAllText(Path & FilenameDescription, Description)
        If ModImage IsNot Nothing Then
            If ModImageChanged Then
                If File.Exists(Path & FilenameImage) Then File.Delete(Path & FilenameImage)
                Files.SaveAsJpeg(ModImage, Path & FilenameImage, 100)
                ModImageChanged = False
            End If

            ' This runs whenever an image exists, even an unchanged one, so a pending
            ' OriginalImage is still written.
            SaveOriginalImage()
        Else
            ' With no image, any old JPEG is removed so the next Load does not bring it back.
            If File.Exists(Path & FilenameImage) Then File.Delete(Path & FilenameImage)
        End If

        OriginalImage = Nothing
    End Sub

    ''' <summary>
    ''' TempBasePath must end with a separator. The names "Description.txt" and "ModImage.jpg" must
    ''' match those that GetManifestText puts into the manifest.
    ''' </summary>
    Public Sub GenerateBaseFiles(ByVal TempBasePath As String)
        File.WriteAllText(TempBasePath & "Description.txt", DescriptionWithCompatibility)

        If ModImage IsNot Nothing Then
            Files.SaveAsJpeg(ModImage, TempBasePath & "ModImage.jpg", 100)
        Else
            Files.SaveAsJpeg(DefaultModImage, TempBasePath & "ModImage.jpg", 100)
        End If

        File.WriteAllText(TempBasePath & "manifest.sii", GetManifestText)
    End Sub

    Public Sub DeleteOriginalImage()
        If OriginalImage IsNot Nothing Then OriginalImage.DeleteImage()
    End Sub

    ''' <summary>
    ''' Returns an empty string when the mod is valid; each problem adds one line.
    ''' </summary>
    Public Function ValidateMod() As String
        Dim TempText As String = ""

        If Name = "" Then
            TempText &= "Missing mod Name." & vbNewLine
        End If

        Return TempText
    End Function

    ''' <summary>
    ''' Both .scs and .zip archives with the target name are sent to the recycle bin first, so only
    ''' the new zip remains under that name. Passing False to CreateFromDirectory puts TempPath's
    ''' contents at the archive root. Errors are shown to the user and not rethrown.
    ''' </summary>
    Public Sub SendModToGame(ByVal TempPath As String, ByVal TempGame As ClassSCS.EGame)
        Dim TempZipFileName As String = MyData.SCS.ModFolder(TempGame) & NameForPackCharUnlimited & ".zip"
        Dim TempScsFileName As String = MyData.SCS.ModFolder(TempGame) & NameForPackCharUnlimited & ".scs"

        If File.Exists(TempScsFileName) Then
            Files.SendFileToRecycleBin(TempScsFileName)
        End If

        If File.Exists(TempZipFileName) Then
            Files.SendFileToRecycleBin(TempZipFileName)
            ' Lets the UI process pending messages after the recycle and before the zip with the
            ' same name is created.
            Application.DoEvents()
        End If

        Try
            ZipFile.CreateFromDirectory(TempPath, TempZipFileName, CompressionLevel.Fastest, False)
        Catch ex As Exception
            UI.ShowError("ClassModInfo.SendModToGame: Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The caller lowercases the result for the manifest, so TuningParts becomes "tuning parts" and
    ''' PaintJobs becomes "paint_job". A value outside the enum shows an error and returns an empty
    ''' string.
    ''' </summary>
    Private Function GetCategoryName(ByVal TempCategory As ECategories) As String
        Dim TempText As String = ""

        Select Case TempCategory
            Case ECategories.AITraffic
                TempText = "Ai Traffic"
            Case ECategories.Cargo
                TempText = "Cargo"
            Case ECategories.Graphics
                TempText = "Graphics"
            Case ECategories.Interiors
                TempText = "Interiors"
            Case ECategories.Maps
                TempText = "Maps"
            Case ECategories.Models
                TempText = "Models"
            Case ECategories.Movers
                TempText = "Movers"
            Case ECategories.Other
                TempText = "Other"
            Case ECategories.PaintJobs
                TempText = "Paint_job"
            Case ECategories.Physics
                TempText = "Physics"
            Case ECategories.Prefabs
                TempText = "Prefabs"
            Case ECategories.Sounds
                TempText = "Sounds"
            Case ECategories.Trailers
                TempText = "Trailers"
            Case ECategories.Trucks
                TempText = "Trucks"
            Case ECategories.TuningParts
                TempText = "Tuning parts"
            Case ECategories.UI
                TempText = "UI"
            Case ECategories.Walkers
                TempText = "Walkers"
            Case ECategories.WeatherSetup
                TempText = "Weather Setup"
            Case Else
                UI.ShowError("ClassModInfo:GetCategoryName: Unknown Category: " & TempCategory.ToString)
        End Select

        Return TempText
    End Function

    ''' <summary>
    ''' Each keyword line must be followed by a value line. Raising TempIndex inside the For skips
    ''' that value, so a value such as "[Author]" is never read as a keyword. Any other line,
    ''' including a blank one, stops parsing, and later fields keep their current values.
    ''' </summary>
    Private Sub ReadDataFromLines(ByVal TempLines As List(Of String))
        Dim TempIndex As Integer

        For TempIndex = 0 To TempLines.Count - 1
            Select Case TempLines(TempIndex)
                Case "[Name]"
                    Name = TempLines(TempIndex + 1)
                    TempIndex += 1
                Case "[Author]"
                    Author = TempLines(TempIndex + 1)
                    TempIndex += 1
                Case "[Version]"
                    Version = TempLines(TempIndex + 1)
                    TempIndex += 1
                Case Else
                    UI.ShowError("ClassModInfo:ReadDataFromLines: Unknown keyword: " & TempLines(TempIndex))
                    Exit For
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Writes the keyword/value pairs that ReadDataFromLines reads. A value that contains a line
    ''' break is split by WriteAllLines, and on the next load its second part stops the parse as an
    ''' unknown keyword.
    ''' </summary>
    Private Function GetDataLines() As List(Of String)
        Dim TempNewList As New List(Of String)

        TempNewList.Add("[Name]")
        TempNewList.Add(Name)

        TempNewList.Add("[Author]")
        TempNewList.Add(Author)

        TempNewList.Add("[Version]")
        TempNewList.Add(Version)

        Return TempNewList
    End Function

    ''' <summary>
    ''' Replace is case-sensitive, so the template's placeholders must match these spellings
    ''' exactly, including the lowercase "[category]". An empty Author becomes "Unknown" and an
    ''' empty Version becomes "1.0", but an empty Name is inserted as it is.
    ''' </summary>
    Private Function GetManifestText() As String
        Dim TempText As String

        TempText = CStr(SourceFiles.GetResource("manifest_sii"))

        If Author <> "" Then
            TempText = TempText.Replace("[Author]", Author)
        Else
            TempText = TempText.Replace("[Author]", "Unknown")
        End If

        If Version <> "" Then
            TempText = TempText.Replace("[Version]", Version)
        Else
            TempText = TempText.Replace("[Version]", "1.0")
        End If

        TempText = TempText.Replace("[DisplayName]", Name)
        TempText = TempText.Replace("[category]", GetCategoryName(Category).ToLower)
        TempText = TempText.Replace("[Icon]", "ModImage.jpg")
        TempText = TempText.Replace("[DescriptionFile]", "Description.txt")

        TempText = TempText.Replace("[package_name]", NameForPack)

        Return TempText
    End Function

    Private Sub SaveOriginalImage()
        If OriginalImage IsNot Nothing Then
            ' Setting the name before calling Save decides the file name that OriginalImage.Save
            ' writes.
            OriginalImage.FilenameNoExtension = "ModImageOriginal"
            OriginalImage.Save()
        End If
    End Sub

    ''' <summary>
    ''' Example: Description "Adds trucks", compatibility ATS and a CompatibleVersion of "1.49" give
    ''' "Adds trucks", a blank line, then "This mod is compatible with ATS v.1.49". NotSet returns
    ''' Description unchanged.
    ''' </summary>
    Private Function GetCompatibilityText() As String
        Dim TempText As String = _Description

        If _Compatibility <> ECompatibility.NotSet Then
            If TempText = "" Then
                TempText = "This mod is compatible with "
            Else
                TempText &= vbCrLf & vbCrLf & "This mod is compatible with "
            End If

            Select Case _Compatibility
                Case ECompatibility.ATS
                    TempText &= "ATS"
                Case ECompatibility.ETS2
                    TempText &= "ETS2"
                Case ECompatibility.ATSETS2
                    TempText &= "ATS & ETS2"
                Case Else
                    ' Reached only by values outside the enum; " v." and the version are still
                    ' appended after the message.
                    MsgBox("Mod " & Name & " compatibility not set.")
            End Select

            TempText &= " v." & CompatibleVersion
        End If

        Return TempText
    End Function

    ''' <summary>
    ''' Only ASCII letters and digits are kept, so accented letters, spaces and symbols are dropped.
    ''' Example: "My Truck-Pack 2.0!" filters to "MyTruckPack20" (13 characters), is cut to
    ''' "MyTruckPack" and returns "mytruckpack". A name with no such characters gives "".
    ''' </summary>
    Private Function GetValueNameForPack() As String
        Dim TempText As String = ""

        For Each TempChar As Char In Name
            If "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789".Contains(TempChar) Then
                TempText &= TempChar
            End If
        Next

        ' Cutting before lowercasing is safe because lowercasing ASCII letters and digits does not
        ' change the length.
        If TempText.Length > 11 Then TempText = TempText.Substring(0, 11)

        TempText = TempText.ToLower

        Return TempText
    End Function

    Private Function GetValueNameForPackCharLimited() As String
        Dim TempText As String

        TempText = NameForPack

        If TempText.Length > 11 Then TempText = TempText.Substring(0, 11)

        Return TempText
    End Function

    ''' <summary>
    ''' With the same input this returns "mytruckpack20", so the archive name can be longer than the
    ''' manifest's package_name.
    ''' </summary>
    Private Function GetValueNameForPackCharUnlimited() As String
        Dim TempText As String = ""

        For Each TempChar As Char In Name
            If "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789".Contains(TempChar) Then
                TempText &= TempChar
            End If
        Next

        TempText = TempText.ToLower

        Return TempText
    End Function
End Class
