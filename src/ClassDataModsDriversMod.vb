''' <summary>
''' Models a drivers mod: a folder under the mods root holding an ordered UID list, a description, a
''' version and a 'Mod Info' subfolder, with its drivers resolved from the shared libraries. Folder
''' and Name are one value; renaming records the old folder in RenamedFrom so that Save can move the
''' directory before writing. Load and Save round-trip the text files. When Deleted is set, Save
''' sends those files to the recycle bin instead. GenerateBaseContent turns the driver list into
''' per-language locale files and DDS portraits, where each driver's list position becomes its id.
''' </summary>
Public Class ClassDataModsDriversMod
    Public ModInfo As ClassModInfo = Nothing
    Public Author As String = ""
    Public Drivers As New List(Of ClassDataModsDriversDriver)
    ''' <summary>
    ''' Built from the current Folder, so it changes as soon as the mod is renamed; PathOnDrive
    ''' gives the location that still exists on disk until Save moves it.
    ''' </summary>
    Public ReadOnly Property Path As String
        Get
            Return MyData.Mods.Drivers.AllMods.Path & Folder & "\"
        End Get
    End Property
    Public Deleted As Boolean
    Public Property RenamedFrom As String
        Get
            Return _RenamedFrom
        End Get
        Set(ByVal Value As String)
            ' A value ending in two backslashes is discarded. That happens when Folder is empty
            ' and the mods root ends in a backslash, so an unnamed mod records no rename source.
            _RenamedFrom = Value
            If _RenamedFrom.EndsWith("\\") Then
                _RenamedFrom = ""
            End If
        End Set
    End Property
    Public ReadOnly Property PathOnDrive As String
        Get
            If RenamedFrom = "" Then
                Return MyData.Mods.Drivers.AllMods.Path & Folder & "\"
            Else
                Return RenamedFrom
            End If
        End Get
    End Property
    Private _RenamedFrom As String
    Private _Folder As String = ""
    Public Property Folder() As String
        Get
            Return _Folder
        End Get
        Set(ByVal Value As String)
            ' Only the first rename records the old path. After renaming A to B and then to C,
            ' RenamedFrom still points at A's folder, and Save moves A straight to C.
            If RenamedFrom = "" Then RenamedFrom = Path
            _Folder = Value
            _Name = Value
        End Set
    End Property
    Private _Name As String = ""
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            ' Same rule as Folder; both setters write both fields, so Name and Folder always stay
            ' equal.
            If RenamedFrom = "" Then RenamedFrom = Path
            _Name = Value
            _Folder = Value
        End Set
    End Property
    Public ReadOnly Property NameForPack As String
        Get
            Return GetValueNameForPack()
        End Get
    End Property
    Private _Description As String = ""
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal Value As String)
            _Description = Value
        End Set
    End Property
    Dim _Version As String = "1.0"
    Public Property Version() As String
        Get
            Return _Version
        End Get
        Set(ByVal Value As String)
            _Version = Value
        End Set
    End Property
    Public Event PackingProgress(ByVal TempPercent As Integer)
    Public Sub Load()
        ' Each line is a UID looked up across all libraries. UIDs with no matching driver are
        ' dropped and repeats are ignored by AddDriver, so the file's line order becomes the
        ' driver order.
        If IO.File.Exists(Path & "UIDs.txt") Then
            Dim TempUIDsArray = IO.File.ReadAllLines(Path & "UIDs.txt")
            For Each UID As String In TempUIDsArray
                Dim TempDriver As ClassDataModsDriversDriver = MyData.Mods.Drivers.AllLibraries.GetDriverByUID(Val(UID))
                If TempDriver IsNot Nothing Then
                    AddDriver(TempDriver)
                End If
            Next
        End If
        If IO.File.Exists(Path & "Description.txt") Then
            _Description = IO.File.ReadAllText(Path & "Description.txt")
        End If
        If IO.File.Exists(Path & "Version.txt") Then
            _Version = IO.File.ReadAllText(Path & "Version.txt")
        End If
        ' A new ModInfo is always created on Load. If it has no original image, an empty-named
        ' placeholder in 'Mod Info' is attached, so ModInfo.OriginalImage is never Nothing
        ' afterwards.
        ModInfo = New ClassModInfo()
        ModInfo.Load(Path & "Mod Info\")
        If ModInfo.OriginalImage Is Nothing Then
            ModInfo.OriginalImage = New ClassOriginalImage(Path & "Mod Info\", "", ClassOriginalImage.EImageType.Jpg)
        End If
    End Sub
    Public Sub Save()
        If Not Deleted Then
            ' The ModInfo path is redirected before the move so its Save below writes into the new
            ' folder. RenamedFrom is cleared only when the old directory existed; otherwise it is
            ' kept.
            If RenamedFrom <> "" Then
                If IO.Directory.Exists(RenamedFrom) Then
                    ModInfo.Path = Path & "Mod Info\"
                    MyLibs.Files.MoveDirectory(RenamedFrom, Path)
                    RenamedFrom = ""
                End If
            End If
            If Not IO.Directory.Exists(Path) Then
                IO.Directory.CreateDirectory(Path)
            End If
            ' CType converts by underlying number, so the current game maps to the compatibility
            ' member with the same numeric value.
            ModInfo.Compatibility = CType(MyData.SCS.CurrentGame, ClassModInfo.ECompatibility)
            ModInfo.Save()
            Dim TempUIDsLines As New List(Of String)
            For Each Driver As ClassDataModsDriversDriver In Drivers
                TempUIDsLines.Add(Driver.UID.ToString)
            Next
            ' Each text file is deleted and rewritten whole; UIDs.txt gets one UID per line in
            ' list order, which is what Load reads back.
            If IO.File.Exists(Path & "UIDs.txt") Then
                IO.File.Delete(Path & "UIDs.txt")
            End If
            IO.File.WriteAllLines(Path & "UIDs.txt", TempUIDsLines)
            If IO.File.Exists(Path & "Description.txt") Then
                IO.File.Delete(Path & "Description.txt")
            End If
            IO.File.WriteAllText(Path & "Description.txt", _Description)
            If IO.File.Exists(Path & "Version.txt") Then
                IO.File.Delete(Path & "Version.txt")
            End If
            IO.File.WriteAllText(Path & "Version.txt", _Version)
        Else
            ' Only the three text files and 'Mod Info' are recycled. The folder itself goes only
            ' if nothing else is left in it, so foreign content survives.
            If IO.File.Exists(Path & "UIDs.txt") Then
                MyLibs.Files.SendFileToRecycleBin(Path & "UIDs.txt")
            End If
            If IO.File.Exists(Path & "Description.txt") Then
                MyLibs.Files.SendFileToRecycleBin(Path & "Description.txt")
            End If
            If IO.File.Exists(Path & "Version.txt") Then
                MyLibs.Files.SendFileToRecycleBin(Path & "Version.txt")
            End If
            If IO.Directory.Exists(Path & "Mod Info") Then
                MyLibs.Files.SendFolderToRecycleBin(Path & "Mod Info")
            End If
            If IO.Directory.Exists(Path) Then
                If IO.Directory.GetFiles(Path).Count = 0 And IO.Directory.GetDirectories(Path).Count = 0 Then
                    MyLibs.Files.SendFolderToRecycleBin(Path)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' List.Contains uses the object's equality, so the same driver object is never added twice.
    ''' </summary>
    Public Sub AddDriver(ByRef TempDriver As ClassDataModsDriversDriver)
        If Drivers.Contains(TempDriver) = False Then
            Drivers.Add(TempDriver)
        End If
    End Sub
    Public Sub RemoveDriver(ByRef TempDriver As ClassDataModsDriversDriver)
        If Drivers.Contains(TempDriver) = True Then
            Drivers.Remove(TempDriver)
        End If
    End Sub
    ''' <summary>
    ''' Replaces the whole order; the argument must be a different list object than Drivers, since
    ''' Drivers is emptied before copying.
    ''' </summary>
    Public Sub ReorderDrivers(ByRef TempDrivers As List(Of ClassDataModsDriversDriver))
        Drivers.Clear()
        For Each Driver As ClassDataModsDriversDriver In TempDrivers
            Drivers.Add(Driver)
        Next
    End Sub
    Public Sub GenerateBaseContent(ByVal TempBasePath As String, ByVal TempAddMissingDrivers As Boolean)
        ' Reads Mod Info from disk rather than using the in-memory ModInfo, then overrides the
        ' default image, name and compatibility before validating.
        Dim TempModInfo As New ClassModInfo
        TempModInfo.Load(Path & "Mod Info\")
        TempModInfo.DefaultModImage = CType(MyLibs.SourceFiles.GetResource("DriversModBack"), Image)
        TempModInfo.Name = Name
        TempModInfo.Compatibility = ClassModInfo.ECompatibility.ATSETS2
        Dim ValidationErrors As String = TempModInfo.ValidateMod
        ' On any validation error nothing is written; the message is shown and the shared work is
        ' flagged as canceled.
        If ValidationErrors = "" Then
            TempModInfo.GenerateBaseFiles(TempBasePath)
            Dim TempLocaleBasePath As String = TempBasePath & "locale\"
            Dim TempMatUiDriverPath As String = TempBasePath & "material\ui\driver\"
            ' The Languages resource holds one language per line; CRLF is first folded to CR so
            ' that a single split on CR works.
            For Each Language As String In My.Resources.Languages.Replace(vbCrLf, vbCr).Split(vbCr)
                If Not IO.Directory.Exists(TempLocaleBasePath & Language) Then
                    IO.Directory.CreateDirectory(TempLocaleBasePath & Language)
                End If
                Dim tmpSCSLocaleDriverSii As New ClassSCSLocaleDriverSii With {.Language = Language}
                ' Drivers are numbered by list position, the same index used for the DDS file
                ' names below, so reordering Drivers changes which name goes with which portrait.
                For iDriver As Integer = 0 To Drivers.Count - 1
                    tmpSCSLocaleDriverSii.AddDriver(iDriver, Drivers(iDriver).Sex, Drivers(iDriver).Name)
                Next
                IO.File.WriteAllText(TempLocaleBasePath & Language & "\driver_names.sii", tmpSCSLocaleDriverSii.GetFileText(TempAddMissingDrivers))
            Next
            If Not IO.Directory.Exists(TempMatUiDriverPath) Then
                IO.Directory.CreateDirectory(TempMatUiDriverPath)
            End If
            Dim Index As Integer = 0
            MyLibs.UI.AddToWorkProgressTotal(Drivers.Count)
            ' Once work is canceled, the remaining drivers are skipped, but the loop still runs to
            ' its end.
            For Index = 0 To Drivers.Count - 1
                If Not MyLibs.UI.WorkCanceled Then
                    ' Using disposes the composed portrait and the alpha image after each DDS
                    ' write.
                    Using TempPhoto As Image = Drivers(Index).Photo128x128, TempAlpha As Image = My.Resources.DriversAlpha
                        MyLibs.Files.SaveDDSFile(TempMatUiDriverPath & Index.ToString & ".dds", TempPhoto, TempAlpha)
                    End Using
                    MyLibs.UI.IncreaseWorkProgressValue(1)
                    Try
                        ' Uses the zero-based index, so with 3 drivers the reports are 0, 33 and
                        ' 67, and 100 is never sent. Exceptions thrown by handlers are swallowed
                        ' so they cannot stop packing.
                        RaiseEvent PackingProgress(Index / Drivers.Count * 100)
                    Catch ex As Exception

                    End Try
                End If
            Next
        Else
            MsgBox("Could not pack mod:" & vbNewLine & ValidationErrors)
            MyLibs.UI.WorkCanceled = True
        End If
    End Sub
    ''' <summary>
    ''' Keeps only ASCII letters and digits, cuts the result to 11 characters and lowercases it.
    ''' 'Long Haul Crew Pack' becomes 'LongHaulCrewPack', then 'longhaulcre'.
    ''' </summary>
    Private Function GetValueNameForPack() As String
        Dim TempOutput As String = ""
        For Each Character As Char In Name
            If "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789".Contains(Character) Then
                TempOutput &= Character
            End If
        Next
        If TempOutput.Length > 11 Then
            TempOutput = TempOutput.Substring(0, 11)
        End If
        TempOutput = TempOutput.ToLower
        Return TempOutput
    End Function
End Class
