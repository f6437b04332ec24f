' Holds a mod's metadata and moves it between three places. The first is a working folder, where
' Load reads and Save writes ModInfo.txt, ModDescription.txt and ModInfoImage.jpg. The second is
' the package base files Description.txt, ModImage.jpg and manifest.sii, written by
' GenerateBaseFiles. The third is a zip in the game's mod folder, made by SendModToGame. Path is
' joined to file names without a separator, so it must end with one. ModImageChanged tracks
' whether the JPEG needs rewriting: the ModImage setter sets it, while Load and Save clear it.
' Package names come from Name by keeping only ASCII letters and digits and lowercasing.
Imports System.IO
Imports System.IO.Compression

Public Class ClassModInfo
    Private Const FilenameData As String = "ModInfo.txt"
    Private Const FilenameDescription As String = "ModDescription.txt"
    Private Const FilenameImage As String = "ModInfoImage.jpg"
    ''' <summary>
    ''' Appended to the compatibility sentence, giving text such as " v.1.34".
    ''' </summary>
    Public ReadOnly Property CompatibleVersion As String = "1.34"
    ''' <summary>
    ''' GetCategoryName maps each value to manifest text. Category is not written to ModInfo.txt by
    ''' GetDataLines, so it survives only in memory.
    ''' </summary>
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

    ''' <summary>
    ''' The real values start at 0. NotSet suppresses the compatibility sentence entirely. Like
    ''' Category, this value is not written by GetDataLines.
    ''' </summary>
    Public Enum ECompatibility
        NotSet = -1
        ATS
        ETS2
        ATSETS2
    End Enum
    ''' <summary>
    ''' Used only by GenerateBaseFiles, when ModImage is Nothing.
    ''' </summary>
    Public DefaultModImage As Image = Nothing
    ''' <summary>
    ''' Save writes it as ModImageOriginal and then drops the reference.
    ''' </summary>
    Public OriginalImage As ClassOriginalImage = Nothing
    Private ModImageChanged As Boolean = False

    ''' <summary>
    ''' Assigning marks the image dirty even when the same image is assigned again. Load writes the
    ''' backing field directly to avoid this.
    ''' </summary>
    Public Property ModImage As Image
        Get
            Return _ModImage
        End Get
        Set(value As Image)
            _ModImage = value
            ModImageChanged = True
        End Set
    End Property
    Private _ModImage As Image = Nothing

    Public Property Path As String = ""
    Public Property Compatibility As ECompatibility = ECompatibility.NotSet
    Public Property Category As ECategories = ECategories.Other
    Public Property Name As String = ""
    Public Property Author As String = ""
    Public ReadOnly Property NameForPack As String
        Get
            Return GetValueNameForPack()
        End Get
    End Property
    ''' <summary>
    ''' NameForPack is already capped at 11 characters, so this extra cut never changes the result.
    ''' </summary>
    Public ReadOnly Property NameForPackCharLimited As String
        Get
            Return GetValueNameForPackCharLimited()
        End Get
    End Property
    ''' <summary>
    ''' No length cap; SendModToGame uses it for the zip file name.
    ''' </summary>
    Public ReadOnly Property NameForPackCharUnlimited As String
        Get
            Return GetValueNameForPackCharUnlimited()
        End Get
    End Property
    Public Property Description As String = ""
    ''' <summary>
    ''' Recomputed on every read from Description and Compatibility.
    ''' </summary>
    Public ReadOnly Property DescriptionWithCompatibility As String
        Get
            Return GetCompatibilityText()
        End Get
    End Property
    Public Property Version As String = "1.0"

    ''' <summary>
    ''' Missing files leave the matching properties at their current values. Loading into a reused
    ''' instance can therefore mix old and new data.
    ''' </summary>
    Public Sub Load(TempPath As String)
        Path = TempPath

        If Directory.Exists(Path) = True Then
            If File.Exists(Path & FilenameData) Then
                Dim MyLines() As String
                MyLines = File.ReadAllLines(Path & FilenameData)
                ReadDataFromLines(MyLines.ToList)
            End If

            If File.Exists(Path & FilenameDescription) Then
                Description = File.ReadAllText(Path & FilenameDescription)
            End If

            If File.Exists(Path & FilenameImage) Then
                ' Loaded into the backing field so ModImageChanged stays False, and Save does not
                ' re-encode an unchanged JPEG.
                _ModImage = MyLibs.Files.LoadImage(Path & FilenameImage)
                ModImageChanged = False
            End If
        End If
    End Sub

    Public Sub Save()
        Dim TempCompatibility As ECompatibility = Compatibility

        If Directory.Exists(Path) = False Then Directory.CreateDirectory(Path)

        If File.Exists(Path & FilenameData) Then File.Delete(Path & FilenameData)
        If File.Exists(Path & FilenameDescription) Then File.Delete(Path & FilenameDescription)

        File.WriteAllLines(Path & FilenameData, GetDataLines())
        File.WriteAllText(Path & FilenameDescription, Description)

        ' There are three cases. A changed image is re-encoded at quality 100 and the flag
        ' cleared. An unchanged image is left on disk. A missing image deletes the old file.
        ' SaveOriginalImage runs whenever an image exists.
        If ModImage IsNot Nothing Then
            If ModImageChanged = True Then
                If File.Exists(Path & FilenameImage) Then File.Delete(Path & FilenameImage)
                MyLibs.Files.SaveAsJpeg(ModImage, Path & FilenameImage, 100)
                ModImageChanged = False
            End If
            SaveOriginalImage()
        Else
            If File.Exists(Path & FilenameImage) Then File.Delete(Path & FilenameImage)
        End If
        ' Released after saving, so a later Save does not write ModImageOriginal again.
        OriginalImage = Nothing
    End Sub

    ''' <summary>
    ''' TempBasePath must end with a separator, because the names are appended directly.
    ''' </summary>
    Public Sub GenerateBaseFiles(TempBasePath As String)
        File.WriteAllText(TempBasePath & "Description.txt", DescriptionWithCompatibility)

        If ModImage IsNot Nothing Then
            MyLibs.Files.SaveAsJpeg(ModImage, TempBasePath & "ModImage.jpg", 100)
        Else
            MyLibs.Files.SaveAsJpeg(DefaultModImage, TempBasePath & "ModImage.jpg", 100)
        End If

        File.WriteAllText(TempBasePath & "manifest.sii", GetManifestText())
    End Sub

    Public Sub DeleteOriginalImage()
        If OriginalImage IsNot Nothing Then OriginalImage.DeleteImage()
    End Sub

    ''' <summary>
    ''' Returns an empty string when the mod is valid; otherwise one CRLF-terminated line per
    ''' problem, so callers test for "".
    ''' </summary>
    Public Function ValidateMod() As String
        Dim MyResult As String = ""

        'Name
        If Name = "" Then MyResult &= "Missing mod Name." & vbCrLf

        Return MyResult
    End Function

    Public Sub SendModToGame(TempPath As String, TempGame As ClassSCS.EGame)
        ' Example: a Name of "My Truck 2" targets "mytruck2.zip" in the game's mod folder. The
        ' .scs path only clears an older package with the same name.
        Dim TempFolderToZipFile As String = MyData.SCS.GameFolder(TempGame, True) & "mod\" & NameForPackCharUnlimited & ".zip"
        Dim TempFolderToScsFile As String = MyData.SCS.GameFolder(TempGame, True) & "mod\" & NameForPackCharUnlimited & ".scs"

        ' Existing files go to the recycle bin first, because ZipFile.CreateFromDirectory throws
        ' an IOException when the destination already exists.
        If File.Exists(TempFolderToScsFile) = True Then MyLibs.Files.SendFileToRecycleBin(TempFolderToScsFile)

        If File.Exists(TempFolderToZipFile) = True Then
            MyLibs.Files.SendFileToRecycleBin(TempFolderToZipFile)
            Application.DoEvents()
        End If

        ' Passing False puts the folder's contents at the archive root instead of inside a
        ' top-level folder.
        ZipFile.CreateFromDirectory(TempPath, TempFolderToZipFile, CompressionLevel.Fastest, False)
    End Sub

    ''' <summary>
    ''' An unknown value is reported and yields "". GetManifestText lowercases the result, so
    ''' TuningParts becomes "tuning parts" and PaintJobs becomes "paint_job".
    ''' </summary>
    Private Function GetCategoryName(TempCategory As ECategories) As String
        Dim TempResult As String = ""

        Select Case TempCategory
            Case ECategories.AITraffic
                TempResult = "Ai Traffic"
            Case ECategories.Cargo
                TempResult = "Cargo"
            Case ECategories.Graphics
                TempResult = "Graphics"
            Case ECategories.Interiors
                TempResult = "Interiors"
            Case ECategories.Maps
                TempResult = "Maps"
            Case ECategories.Models
                TempResult = "Models"
            Case ECategories.Movers
                TempResult = "Movers"
            Case ECategories.Other
                TempResult = "Other"
            Case ECategories.PaintJobs
                TempResult = "Paint_job"
            Case ECategories.Physics
                TempResult = "Physics"
            Case ECategories.Prefabs
                TempResult = "Prefabs"
            Case ECategories.Sounds
                TempResult = "Sounds"
            Case ECategories.Trailers
                TempResult = "Trailers"
            Case ECategories.Trucks
                TempResult = "Trucks"
            Case ECategories.TuningParts
                TempResult = "Tuning parts"
            Case ECategories.UI
                TempResult = "UI"
            Case ECategories.Walkers
                TempResult = "Walkers"
            Case ECategories.WeatherSetup
                TempResult = "Weather Setup"
            Case Else
                MyLibs.UI.ShowError("ClassModInfo:GetCategoryName: Unknown Category: " & TempCategory.ToString())
        End Select

        Return TempResult
    End Function

    ''' <summary>
    ''' Expects a keyword line followed by its value line; the extra i += 1 skips the value line.
    ''' Any other line, including a blank one, stops reading but keeps the values already read. A
    ''' keyword on the last line makes TempLines(i + 1) throw an ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub ReadDataFromLines(TempLines As List(Of String))
        For i As Integer = 0 To TempLines.Count - 1
            Select Case TempLines(i)
                Case "[Name]"
                    Name = TempLines(i + 1)
                    i += 1

                Case "[Author]"
                    Author = TempLines(i + 1)
                    i += 1

                Case "[Version]"
                    Version = TempLines(i + 1)
                    i += 1

                Case Else
                    MyLibs.UI.ShowError("ClassModInfo:ReadDataFromLines: Unknown keyword: " & TempLines(i))
                    Exit Sub
            End Select
        Next
    End Sub

    ''' <summary>
    ''' The keyword-then-value order must match what ReadDataFromLines parses.
    ''' </summary>
    Private Function GetDataLines() As List(Of String)
        Dim MyLines As New List(Of String) From
            {
                "[Name]",
                Name,
                "[Author]",
                Author,
                "[Version]",
                Version
            }

        Return MyLines
    End Function

    ''' <summary>
    ''' Replaces the bracketed placeholders in the manifest resource template with plain text. An
    ''' empty Author becomes "Unknown" and an empty Version becomes "1.0", but Name is inserted as
    ''' is, even when empty.
    ''' </summary>
    Private Function GetManifestText() As String
        Dim TempFileContents As String = MyLibs.SourceFiles.GetResource("manifest_sii")

        If Author <> "" Then
            TempFileContents = TempFileContents.Replace("[Author]", Author)
        Else
            TempFileContents = TempFileContents.Replace("[Author]", "Unknown")
        End If

        If Version <> "" Then
            TempFileContents = TempFileContents.Replace("[Version]", Version)
        Else
            TempFileContents = TempFileContents.Replace("[Version]", "1.0")
        End If

        TempFileContents = TempFileContents.Replace("[DisplayName]", Name)
        TempFileContents = TempFileContents.Replace("[category]", GetCategoryName(Category).ToLower)
        TempFileContents = TempFileContents.Replace("[Icon]", "ModImage.jpg")
        TempFileContents = TempFileContents.Replace("[DescriptionFile]", "Description.txt")
        ' The manifest's package name is capped at 11 characters, while the zip file name from
        ' SendModToGame is not.
        TempFileContents = TempFileContents.Replace("[package_name]", NameForPack)

        Return TempFileContents
    End Function

    ''' <summary>
    ''' The file base name is fixed; saving still depends on OriginalImage.Save.
    ''' </summary>
    Private Sub SaveOriginalImage()
        If OriginalImage IsNot Nothing Then
            OriginalImage.FilenameNoExtension = "ModImageOriginal"
            OriginalImage.Save()
        End If
    End Sub

    ''' <summary>
    ''' Reads the backing fields directly. Example: a Description of "Red paint" with ATSETS2 gives
    ''' "Red paint", two CRLFs, then "This mod is compatible with ATS &amp; ETS2 v.1.34". The Case
    ''' Else branch is reached only by undefined enum values; it shows a box, and the version is
    ''' still appended.
    ''' </summary>
    Private Function GetCompatibilityText() As String
        Dim TempResult As String = _Description

        If _Compatibility <> ECompatibility.NotSet Then
            If TempResult = "" Then
                TempResult = "This mod is compatible with "
            Else
                TempResult &= vbCrLf & vbCrLf & "This mod is compatible with "
            End If

            Select Case _Compatibility
                Case ECompatibility.ATS
                    TempResult &= "ATS"
                Case ECompatibility.ETS2
                    TempResult &= "ETS2"
                Case ECompatibility.ATSETS2
                    TempResult &= "ATS & ETS2"
                Case Else
                    MsgBox("Mod " & Name & " compatibility not set.")
            End Select

            TempResult &= " v." & CompatibleVersion
        End If

        Return TempResult
    End Function

    ''' <summary>
    ''' Example: "Scania R 730 Tuning!" keeps "ScaniaR730Tuning", which is 16 characters. Cutting it
    ''' to 11 gives "ScaniaR730T", and lowering it gives "scaniar730t". Non-ASCII letters are
    ''' dropped, and an empty Name gives "".
    ''' </summary>
    Private Function GetValueNameForPack() As String
        'Lower case
        'Only letters and numbers
        'No spaces
        'Max 11 characters

        Dim TempNewName As String = ""

        'Remove wrong characters
        For Each MyChar As Char In Name
            If "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789".Contains(MyChar) = True Then
                TempNewName &= MyChar
            End If
        Next

        'Make sure the name is max 11 characters
        If TempNewName.Length > 11 Then TempNewName = TempNewName.Substring(0, 11)

        'Make lower case
        TempNewName = TempNewName.ToLower()

        Return TempNewName
    End Function

    Private Function GetValueNameForPackCharLimited() As String
        Dim TempNewName As String = NameForPack

        If TempNewName.Length > 11 Then TempNewName = TempNewName.Substring(0, 11)

        Return TempNewName
    End Function

    ''' <summary>
    ''' The same filter with no cap, so "Scania R 730 Tuning!" gives "scaniar730tuning".
    ''' </summary>
    Private Function GetValueNameForPackCharUnlimited() As String
        'Lower case
        'Only letters and numbers
        'No spaces

        Dim TempNewName As String = ""

        'Remove wrong characters
        For Each MyChar As Char In Name
            If "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789".Contains(MyChar) = True Then
                TempNewName &= MyChar
            End If
        Next

        'Make lower case
        TempNewName = TempNewName.ToLower()

        Return TempNewName
    End Function

End Class
