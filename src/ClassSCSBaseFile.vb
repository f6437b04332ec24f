''' <summary>
''' Reads an .scs archive's header and 32-byte entry table into memory, keyed by the decimal text of
''' each entry's 64-bit hash, and offers lookup, search, grouping, extraction and rewriting of that
''' table. The constructor runs LoadHeaderInfo, LoadEntries and LoadFileNamesFromEntries in that
''' order, because reading entries needs the header's count and offset, and name recovery needs the
''' filled dictionary. The table stores only hashes, so names are recovered by hashing the paths
''' found in directory-listing entries with CityHash64 and attaching them to the matching entries.
''' GetEntry serves extraction, naming, the manifest check and outside callers alike. UI progress
''' and cancel state are shared through every long loop.
''' </summary>
Public Class ClassSCSBaseFile

    ''' <summary>
    ''' Keys are the decimal text of each entry's hash: Hash.ToString when loading, and CStr of the
    ''' hash in GetEntry. Lookups by path and by hash therefore hit the same key, and a hash seen
    ''' twice keeps only its first entry.
    ''' </summary>
    Public Entries As New Dictionary(Of String, ClassSCSBaseEntry)
    ''' <summary>
    ''' Set only by the constructor; every read, write and temporary-file step in this class starts
    ''' from it.
    ''' </summary>
    Private ReadOnly _FileName As String = ""

    'Header info
    Private _TotalEntries As UInteger = 0
    ''' <summary>
    ''' Byte position of the 32-byte entry table; SaveEntries writes back to it, and ExtractFileTo
    ''' copies everything before it as the header of its temporary archive.
    ''' </summary>
    Private _FirstEntryOffset As UInteger = 0

    ''' <summary>
    ''' Makes DetermineEntriesDataTypes run its grouping once; it goes back to False only when that
    ''' run is cancelled.
    ''' </summary>
    Private HasEntriesByDataTypeBeenProcessed As Boolean = False
    ''' <summary>
    ''' Filled only by DetermineEntriesDataTypes; the lists share the entry objects held in Entries,
    ''' and entries of Unknown type are stored under Other.
    ''' </summary>
    Public EntriesByDataType As New Dictionary(Of ClassSCSBaseEntry.EEntryDataType, List(Of ClassSCSBaseEntry))


    ''' <summary>
    ''' Fixed at False, so ExtractFileTo always takes the GetExtractedItem branch that writes the
    ''' data straight to disk.
    ''' </summary>
    Public ReadOnly Property UseScsExtractor As Boolean
        Get
            Return False
            'NOTE: When disabled, later .scs files are important, as the later file overwrites the older version.
            'NOTE: The SCS Extractor is disabled as it cannot cope with reading multiple .scs files at the same time.
        End Get
    End Property

    ''' <summary>
    ''' Extracts and scans the manifest entry again on every access, so keep the result if it is
    ''' needed repeatedly.
    ''' </summary>
    Public ReadOnly Property IsMapDLC As Boolean
        Get
            Return GetValueIsMapDLC()
        End Get
    End Property
    Public ReadOnly Property FileName As String
        Get
            Return _FileName
        End Get
    End Property
    Public ReadOnly Property TotalEntries As UInteger
        Get
            Return _TotalEntries
        End Get
    End Property

    ''' <summary>
    ''' Each access builds a new instance from the same file, which reloads header, entries and
    ''' names from disk before the entry clones replace them.
    ''' </summary>
    Public ReadOnly Property Clone As ClassSCSBaseFile
        Get
            Return GetClone()
        End Get
    End Property

    Private ReadOnly Property FirstEntryOffset As UInteger
        Get
            Return _FirstEntryOffset
        End Get
    End Property

    ''' <summary>
    ''' Rebuilt and sorted on every access from entries whose name was recovered; entries with an
    ''' empty name are left out.
    ''' </summary>
    Public ReadOnly Property FileNamesOfKnownEntries As List(Of String)
        Get
            Return GetValueFileNamesOfKnownEntries()
        End Get
    End Property


    'SAVING CLASS constructor to load header info
    Public Sub New(ByVal TempFileName As String)
        _FileName = TempFileName

        ' A missing file is only reported; the object is still created with an empty Entries and
        ' zero header values, so callers can check Entries.Count before use.
        If IO.File.Exists(FileName) Then
            ' The order matters: LoadEntries needs TotalEntries and FirstEntryOffset from the
            ' header, and LoadFileNamesFromEntries looks names up in the Entries it fills.
            LoadHeaderInfo()
            LoadEntries()
            LoadFileNamesFromEntries()
        Else
            MyLibs.UI.ShowError("ClassSCSBaseFile.New: File not found: " & FileName)
        End If
    End Sub

    ''' <summary>
    ''' Writes one entry, given by its full archive path, under TempExtractToPath, either flat (file
    ''' name only) or with its folders recreated when TempCreateSubFolders is True. Paths are joined
    ''' by plain concatenation, so TempExtractToPath needs a trailing backslash for output to land
    ''' inside it. Targets resolving outside it are refused through IsPathInsideFolder.
    ''' </summary>
    Public Sub ExtractFileTo(ByVal TempEntryNameToExtract As String, ByVal TempExtractToPath As String,
                             Optional TempCreateSubFolders As Boolean = False)
        If IO.File.Exists(FileName) Then
            If UseScsExtractor Then
                Try
                    Dim TempBaseFileName As String = TempEntryNameToExtract
                    Dim TempExtractedName As String = TempEntryNameToExtract

                    Dim MyFolderPath As String = ""
                    ' For example "def/vehicle/x.sii" with "C:\out\" gives the folder
                    ' "C:\out\def\vehicle\" and the name "x.sii".
                    If TempEntryNameToExtract.Contains("/") Then
                        MyFolderPath = TempExtractToPath & TempEntryNameToExtract.Substring(0, TempEntryNameToExtract.LastIndexOf("/")).Replace("/", "\")
                    Else
                        MyFolderPath = TempExtractToPath
                    End If
                    If MyFolderPath.EndsWith("\") = False Then MyFolderPath &= "\"
                    If TempEntryNameToExtract.Contains("/") Then
                        TempExtractedName = TempEntryNameToExtract.Substring(TempEntryNameToExtract.LastIndexOf("/") + 1)
                    End If
                    If TempEntryNameToExtract.Contains("/") = True And TempCreateSubFolders = False Then
                        TempBaseFileName = TempEntryNameToExtract.Substring(TempEntryNameToExtract.LastIndexOf("/") + 1)
                    End If

                    'Read .scs file's Main Header:
                    Dim MyData As Byte() = MyLibs.Files.ReadBytesFromFile(FileName, 0, FirstEntryOffset)

                    'Modify header to make it an uncompressed .scs file
                    MyData(12) = 2
                    ' Together with byte 12, these are the four bytes LoadHeaderInfo reads as
                    ' TotalEntries, so on little-endian machines they set a count of 2, matching
                    ' the two 32-byte entries appended below.
                    MyData(13) = 0
                    MyData(14) = 0
                    MyData(15) = 0

                    'Add Entry data for the file
                    Dim TempEntry As ClassSCSBaseEntry = GetEntry(TempEntryNameToExtract)
                    ' GetEntry returns Nothing for an unknown path, which leads to the not-found
                    ' message at the end of this block.
                    If TempEntry IsNot Nothing Then
                        ' This replaces the name chosen above, so the temporary archive stores the
                        ' data under this fixed name and the move below gives it its real name.
                        TempBaseFileName = "TempExtractedFile.tmp" 'Ensure the file doesn't get fully lost...

                        ' Only the four file types carry data; folder listings and other types are
                        ' refused with an error.
                        If TempEntry.Data.EntryType = ClassSCSBaseEntry.EEntryType.CompressedFile Or
                           TempEntry.Data.EntryType = ClassSCSBaseEntry.EEntryType.CompressedFile2 Or
                           TempEntry.Data.EntryType = ClassSCSBaseEntry.EEntryType.UncompressedFile Or
                           TempEntry.Data.EntryType = ClassSCSBaseEntry.EEntryType.UncompressedFile2 Then

                            'Get the uncompressed file
                            Dim TempFileBytes As Byte() = TempEntry.GetFileBytes(FileName)

                            'Add DirectoryList (at beginning) 
                            Dim TempEntry2 As New ClassSCSBaseEntry
                            ' The listing entry's content is only the stored file name, so both
                            ' sizes equal its length: 21 for "TempExtractedFile.tmp".
                            TempEntry2.Data.CompressedSize = TempBaseFileName.Length
                            TempEntry2.Data.UncompressedSize = TempBaseFileName.Length 'the filename
                            TempEntry2.Data.EntryType = ClassSCSBaseEntry.EEntryType.UncompressedFolderAndFileNames2
                            ' The same fixed hash that LoadFileNamesFromEntries looks up as the
                            ' top-level directory listing.
                            TempEntry2.Data.Hash = UInt64.Parse("11160318154034397263")
                            TempEntry2.Data.Offset = 4160 'beginning of data.

                            'Add File (after DirectoryList)
                            Dim TempEntry3 As ClassSCSBaseEntry = TempEntry.Clone
                            TempEntry3.SetHashFromString(TempBaseFileName)
                            ' The file data follows the name bytes, so with the 21-character name
                            ' it starts at 4181.
                            TempEntry3.Data.Offset = 4160 + TempBaseFileName.Length

                            ' Appended after the header copy in this order: the file's entry, the
                            ' listing entry, the name bytes, then the file bytes. The fixed
                            ' offsets above line up only when FirstEntryOffset plus the two
                            ' 32-byte entries equals 4160.
                            MyData = MyLibs.General.AddBytesToByteArray(MyData, TempEntry3.DataBytes)
                            MyData = MyLibs.General.AddBytesToByteArray(MyData, TempEntry2.DataBytes)
                            MyData = MyLibs.General.AddBytesToByteArray(MyData, MyLibs.General.StringToByteArray(TempBaseFileName))
                            MyData = MyLibs.General.AddBytesToByteArray(MyData, TempFileBytes)

                            'Saving the .scs file in an uncompressed format, so that the SCS extractor can extract the desired file out of it. 
                            IO.File.WriteAllBytes(TempExtractToPath & "BEMTempExtract.scs", MyData)

                            'Extract the uncompressed file from the Temp .scs file.
                            MyCode.Main.ToolsForModders.SCSFileManager.ExtractSCSFiles.ExtractSCSFiles(New List(Of String) From {TempExtractToPath & "BEMTempExtract.scs"}, TempExtractToPath)

                            'Clean Up
                            If IO.File.Exists(TempExtractToPath & TempBaseFileName) Then
                                'Move (cut and paste) the extracted file to its target path.
                                If IsPathInsideFolder(TempExtractToPath, If(TempCreateSubFolders, MyFolderPath & TempExtractedName, TempExtractToPath & TempExtractedName)) = False Then
                                    MyLibs.UI.ShowError("ClassSCSBaseFile.ExtractFileTo: Invalid entry path: " & TempEntryNameToExtract)
                                ElseIf TempCreateSubFolders Then
                                    If IO.Directory.Exists(MyFolderPath) = False Then IO.Directory.CreateDirectory(MyFolderPath)
                                    ' File.Move throws if the target already exists; the Catch
                                    ' below shows that as an error.
                                    IO.File.Move(TempExtractToPath & TempBaseFileName, MyFolderPath & TempExtractedName)
                                Else
                                    IO.File.Move(TempExtractToPath & TempBaseFileName, TempExtractToPath & TempExtractedName)
                                End If
                            Else
                                MyLibs.UI.ShowError("ClassSCSBaseFile.ExtractFileTo: Could not get file: ")
                            End If
                            ' The temporary archive is removed after the move attempt, also when
                            ' the extracted file was not found.
                            IO.File.Delete(TempExtractToPath & "BEMTempExtract.scs")
                        Else
                            MyLibs.UI.ShowError("ClassSCSBaseFile.ExtractFileTo: Selected item is not a file: " & TempEntryNameToExtract)
                        End If
                    Else
                        MyLibs.UI.ShowError("ClassSCSBaseFile.ExtractFileTo: File not found: " & TempEntryNameToExtract & vbCrLf &
                                    "in file: " & FileName)
                    End If
                Catch ex As Exception
                    MyLibs.UI.ShowError("ClassSCSBaseFile.ExtractFileTo: Error: " & ex.Message)
                End Try

            Else

                ' Empty on any failure, including an unknown entry path, so nothing is written
                ' then and the only message is the one GetExtractedItem shows.
                Dim TempData As Byte() = GetExtractedItem(TempEntryNameToExtract)

                ' A zero-length entry also gives an empty array and so produces no file.
                If TempData.Length > 0 Then
                        'Saving extracted file
                        Dim TempExtractedName As String = TempEntryNameToExtract
                        Dim MyFolderPath As String = ""
                        If TempEntryNameToExtract.Contains("/") Then
                            MyFolderPath = TempExtractToPath & TempEntryNameToExtract.Substring(0, TempEntryNameToExtract.LastIndexOf("/")).Replace("/", "\")
                        Else
                            MyFolderPath = TempExtractToPath
                        End If
                        If MyFolderPath.EndsWith("\") = False Then MyFolderPath &= "\"
                        If TempEntryNameToExtract.Contains("/") Then
                            TempExtractedName = TempEntryNameToExtract.Substring(TempEntryNameToExtract.LastIndexOf("/") + 1)
                        End If
                        If TempEntryNameToExtract.Contains("/") = True And TempCreateSubFolders = False Then
                            ' This only changes the name shown in the error below; the output
                            ' paths use TempExtractedName and MyFolderPath.
                            TempEntryNameToExtract = TempEntryNameToExtract.Substring(TempEntryNameToExtract.LastIndexOf("/") + 1)
                        End If

                        ' Example with "C:\out\": the entry "a/../../x" with subfolders resolves
                        ' to "C:\x" and is refused, while "def/x.sii" resolves to
                        ' "C:\out\def\x.sii" and passes.
                        If IsPathInsideFolder(TempExtractToPath, If(TempCreateSubFolders, MyFolderPath & TempExtractedName, TempExtractToPath & TempExtractedName)) = False Then
                            MyLibs.UI.ShowError("ClassSCSBaseFile.ExtractFileTo: Invalid entry path: " & TempEntryNameToExtract)
                        ElseIf TempCreateSubFolders Then
                            If IO.Directory.Exists(MyFolderPath) = False Then IO.Directory.CreateDirectory(MyFolderPath)
                            If IO.File.Exists(MyFolderPath & TempExtractedName) Then IO.File.Delete(MyFolderPath & TempExtractedName)
                            IO.File.WriteAllBytes(MyFolderPath & TempExtractedName, TempData)
                        Else
                            If IO.File.Exists(TempExtractToPath & TempExtractedName) Then IO.File.Delete(TempExtractToPath & TempExtractedName)
                            IO.File.WriteAllBytes(TempExtractToPath & TempExtractedName, TempData)
                        End If
                End If
            End If
        Else
            MyLibs.UI.ShowError("ClassSCSBaseFile.ExtractFileTo: File not found: " & FileName)
        End If
    End Sub

    ''' <summary>
    ''' Returns the uncompressed bytes of the entry at the given path. For an unknown path GetEntry
    ''' returns Nothing and the call on it throws; the caught error leaves the result as an empty
    ''' array.
    ''' </summary>
    Public Function GetExtractedItem(ByVal TempEntryNameToExtract As String) As Byte()
        Dim MyData() As Byte = {}
        If IO.File.Exists(FileName) Then
            Try
                MyData = GetEntry(TempEntryNameToExtract).GetExtractedData
            Catch ex As Exception
                MyLibs.UI.ShowError("ClassSCSBaseFile.GetExtractedItem: Error: " & ex.Message)
            End Try
        Else
                MyLibs.UI.ShowError("ClassSCSBaseFile.GetExtractedItem: File not found: " & FileName)
        End If
        Return MyData
    End Function

    ''' <summary>
    ''' The path is hashed exactly as given, so it must be written as the archive stored it; no case
    ''' or separator changes happen before hashing.
    ''' </summary>
    Public Function GetEntry(ByVal TempSCSFile As String) As ClassSCSBaseEntry
        Dim TempResultEntry As ClassSCSBaseEntry = Nothing

        Dim TempHash As UInt64 = CityHash.CityHash.CityHash64(TempSCSFile)
        If Entries.ContainsKey(CStr(TempHash)) Then TempResultEntry = Entries(CStr(TempHash))

        Return TempResultEntry
    End Function

    ''' <summary>
    ''' CStr of a UInt64 gives its decimal digits, the same text LoadEntries used as the key.
    ''' </summary>
    Public Function GetEntry(ByVal TempHash As UInt64) As ClassSCSBaseEntry
        Dim TempResultEntry As ClassSCSBaseEntry = Nothing
        If Entries.ContainsKey(CStr(TempHash)) Then TempResultEntry = Entries(CStr(TempHash))
        Return TempResultEntry
    End Function

    ''' <summary>
    ''' Only file-type entries get their sizes set to 0; folder listings and other types are left
    ''' unchanged. SaveEntries is what writes the table back to the file.
    ''' </summary>
    Public Sub SetAllEntriesToZeroLength()
        Dim MyData() As Byte = {}
        For Each TempEntry As KeyValuePair(Of String, ClassSCSBaseEntry) In Entries
            If TempEntry.Value.Data.EntryType = ClassSCSBaseEntry.EEntryType.CompressedFile Or
               TempEntry.Value.Data.EntryType = ClassSCSBaseEntry.EEntryType.CompressedFile2 Or
               TempEntry.Value.Data.EntryType = ClassSCSBaseEntry.EEntryType.UncompressedFile Or
               TempEntry.Value.Data.EntryType = ClassSCSBaseEntry.EEntryType.UncompressedFile2 Then

                TempEntry.Value.Data.CompressedSize = 0
                TempEntry.Value.Data.UncompressedSize = 0
            End If
            MyData = MyLibs.General.AddBytesToByteArray(MyData, TempEntry.Value.DataBytes)
        Next
    End Sub

    ''' <summary>
    ''' Writes DataBytes of every entry, in dictionary enumeration order, over the table starting at
    ''' FirstEntryOffset; the header is not touched, so its entry count is not rewritten.
    ''' </summary>
    Public Sub SaveEntries()
        Dim MyData() As Byte = {}
        For Each TempEntry As KeyValuePair(Of String, ClassSCSBaseEntry) In Entries
            MyData = MyLibs.General.AddBytesToByteArray(MyData, TempEntry.Value.DataBytes)
        Next
        MyLibs.Files.WriteBytesToFile(FileName, FirstEntryOffset, MyData)
    End Sub


    ''' <summary>
    ''' Groups entries by EntryDataType into EntriesByDataType once per object; after a finished
    ''' run, later calls return at once, so later changes to Entries are not reflected.
    ''' </summary>
    Public Sub DetermineEntriesDataTypes()
        If HasEntriesByDataTypeBeenProcessed = False Then
            EntriesByDataType.Clear()
            MyLibs.UI.AddToWorkProgressTotal(Entries.Count)
            For Each TempItem As KeyValuePair(Of String, ClassSCSBaseEntry) In Entries
                Select Case TempItem.Value.EntryDataType
                    Case ClassSCSBaseEntry.EEntryDataType.City_Data
                        If EntriesByDataType.ContainsKey(ClassSCSBaseEntry.EEntryDataType.City_Data) = False Then
                            EntriesByDataType.Add(ClassSCSBaseEntry.EEntryDataType.City_Data, New List(Of ClassSCSBaseEntry))
                        End If
                        EntriesByDataType.Item(ClassSCSBaseEntry.EEntryDataType.City_Data).Add(TempItem.Value)
                    Case ClassSCSBaseEntry.EEntryDataType.DDS
                        If EntriesByDataType.ContainsKey(ClassSCSBaseEntry.EEntryDataType.DDS) = False Then
                            EntriesByDataType.Add(ClassSCSBaseEntry.EEntryDataType.DDS, New List(Of ClassSCSBaseEntry))
                        End If
                        EntriesByDataType.Item(ClassSCSBaseEntry.EEntryDataType.DDS).Add(TempItem.Value)
                    Case ClassSCSBaseEntry.EEntryDataType.Folders_Files
                        If EntriesByDataType.ContainsKey(ClassSCSBaseEntry.EEntryDataType.Folders_Files) = False Then
                            EntriesByDataType.Add(ClassSCSBaseEntry.EEntryDataType.Folders_Files, New List(Of ClassSCSBaseEntry))
                        End If
                        EntriesByDataType.Item(ClassSCSBaseEntry.EEntryDataType.Folders_Files).Add(TempItem.Value)
                    Case ClassSCSBaseEntry.EEntryDataType.Material
                        If EntriesByDataType.ContainsKey(ClassSCSBaseEntry.EEntryDataType.Material) = False Then
                            EntriesByDataType.Add(ClassSCSBaseEntry.EEntryDataType.Material, New List(Of ClassSCSBaseEntry))
                        End If
                        EntriesByDataType.Item(ClassSCSBaseEntry.EEntryDataType.Material).Add(TempItem.Value)
                    Case ClassSCSBaseEntry.EEntryDataType.Sii
                        If EntriesByDataType.ContainsKey(ClassSCSBaseEntry.EEntryDataType.Sii) = False Then
                            EntriesByDataType.Add(ClassSCSBaseEntry.EEntryDataType.Sii, New List(Of ClassSCSBaseEntry))
                        End If
                        EntriesByDataType.Item(ClassSCSBaseEntry.EEntryDataType.Sii).Add(TempItem.Value)
                    ' Unknown entries are grouped under the Other key rather than their own.
                    Case ClassSCSBaseEntry.EEntryDataType.Unknown
                        If EntriesByDataType.ContainsKey(ClassSCSBaseEntry.EEntryDataType.Other) = False Then
                            EntriesByDataType.Add(ClassSCSBaseEntry.EEntryDataType.Other, New List(Of ClassSCSBaseEntry))
                        End If
                        EntriesByDataType.Item(ClassSCSBaseEntry.EEntryDataType.Other).Add(TempItem.Value)
                    ' Any type not listed above is reported and left out of every group.
                    Case Else
                        MyLibs.UI.ShowError("ClassSCSBaseFile.AnalyseEntries: Unknown EntryDataType: " & TempItem.Value.EntryDataType.ToString)
                End Select

                MyLibs.UI.IncreaseWorkProgressValue(1)
                ' A cancel clears the partial groups and the flag, so the next call starts over.
                If MyLibs.UI.WorkCanceled Then
                    EntriesByDataType.Clear()
                    HasEntriesByDataTypeBeenProcessed = False
                    Return
                End If
            Next
            HasEntriesByDataTypeBeenProcessed = True
        End If
    End Sub

    ''' <summary>
    ''' Case-insensitive substring match on recovered names, done by lower-casing both sides; on
    ''' cancel the matches found so far are returned.
    ''' </summary>
    Public Function FindAllEntriesThatContainsText(ByVal TempSearchTerm As String) As List(Of ClassSCSBaseEntry)
        Dim TempList As New List(Of ClassSCSBaseEntry)

        MyLibs.UI.SetWorkingPanelText("Searching " & MyLibs.Files.GetFileNoPath(FileName) & " ...")
        TempSearchTerm = TempSearchTerm.ToLower
        For Each TempEntry As KeyValuePair(Of String, ClassSCSBaseEntry) In Entries
            If TempEntry.Value.EntryFileName.ToLower.Contains(TempSearchTerm) Then TempList.Add(TempEntry.Value)
            If MyLibs.UI.WorkCanceled Then Exit For
        Next

        Return TempList
    End Function

    ''' <summary>
    ''' Plain prefix match, so "def" also matches "default/a.sii"; pass "def/" to get names such as
    ''' "x.sii" relative to that folder. Without TempAddPathToFiles the prefix is cut off by its
    ''' length.
    ''' </summary>
    Public Function GetFileNamesInFolder(ByVal TempBaseFolder As String, Optional ByVal TempAddPathToFiles As Boolean = False) As List(Of String)
        Dim TempResult As New List(Of String)
        For Each TempFile As String In FileNamesOfKnownEntries
            If TempFile.StartsWith(TempBaseFolder) Then
                If TempAddPathToFiles Then
                    TempResult.Add(TempFile)
                Else
                    TempResult.Add(TempFile.Substring(TempBaseFolder.Length))
                End If
            End If
        Next

        TempResult = MyLibs.General.GetSortedListOfString(TempResult)

        Return TempResult
    End Function

    Private Shared Function IsPathInsideFolder(ByVal TempExtractToPath As String, ByVal TempTargetPath As String) As Boolean
        ' For "C:\out\" the dummy "_" makes GetDirectoryName return "C:\out", so the folder itself
        ' is the base; without the trailing backslash "C:\out" would give "C:\" as the base.
        Dim TempBase As String = IO.Path.GetDirectoryName(IO.Path.GetFullPath(TempExtractToPath & "_"))
        If TempBase.EndsWith(IO.Path.DirectorySeparatorChar) = False Then TempBase &= IO.Path.DirectorySeparatorChar
        Dim TempTarget As String = IO.Path.GetFullPath(TempTargetPath)
        ' The length check refuses the base folder itself; case is ignored in the comparison.
        Return TempTarget.StartsWith(TempBase, StringComparison.OrdinalIgnoreCase) AndAlso TempTarget.Length > TempBase.Length
    End Function

    Private Function GetClone() As ClassSCSBaseFile
        ' The constructor reloads everything from disk; its entries are then replaced by clones of
        ' this object's entries under the same keys, and the copy's EntriesByDataType starts
        ' empty.
        Dim MyClone As New ClassSCSBaseFile(Me.FileName)
        MyClone.Entries.Clear()
        For Each TempEntry As KeyValuePair(Of String, ClassSCSBaseEntry) In Entries
            MyClone.Entries.Add(TempEntry.Key, TempEntry.Value.Clone)
        Next
        Return MyClone
    End Function

    Private Sub LoadHeaderInfo()
        Try
            ' Offsets 12 and 16 hold the entry count and the table position as 32-bit values; if
            ' fewer than 20 bytes come back, BitConverter throws and both stay 0.
            Dim MyData() As Byte = MyLibs.Files.ReadBytesFromFile(FileName, 0, 100)
            _TotalEntries = BitConverter.ToUInt32(MyData, 12)
            _FirstEntryOffset = BitConverter.ToUInt32(MyData, 16)
        Catch ex As Exception
            MyLibs.UI.ShowError("ClassSCSBaseFile.LoadHeaderInfo: Error: " & ex.Message)
        End Try
    End Sub

    Private Sub LoadEntries()
        Dim MyStream As IO.FileStream = Nothing
        Try
            MyLibs.UI.SetWorkingPanelText("Reading " & MyLibs.Files.GetFileNoPath(FileName) & " ...")
            MyLibs.UI.AddToWorkProgressTotal(TotalEntries)
            ' One stream is opened here and handed to each read; it is closed on both the normal
            ' and the error path.
            MyStream = MyLibs.Files.OpenFile(FileName, IO.FileAccess.Read)
            For Z As Integer = 0 To TotalEntries - 1
                ' Entry Z starts at FirstEntryOffset + 32 * Z; with the table at 4096, entry 3
                ' starts at 4192.
                Dim TempData() As Byte = MyLibs.Files.ReadBytesFromFile(FileName, FirstEntryOffset + (Z * 32), 32, MyStream)
                Dim TempEntry As New ClassSCSBaseEntry
                TempEntry.BaseFileName = FileName
                TempEntry.DecodeData(TempData)
                ' Duplicate hashes keep the first entry and report the later one, so Entries.Count
                ' can be below TotalEntries; a cancel also stops early with a partial table.
                If Entries.ContainsKey(TempEntry.Data.Hash.ToString) = False Then
                    Entries.Add(TempEntry.Data.Hash.ToString, TempEntry)
                Else
                    MyLibs.UI.ShowError("ClassSCSBaseFile.LoadEntries: Duplicate entry found: " & TempEntry.Data.Hash.ToString & vbCrLf &
                                        "in file: " & FileName)
                End If
                MyLibs.UI.IncreaseWorkProgressValue(1)
                If MyLibs.UI.WorkCanceled Then Exit For
            Next
            MyStream.Close()
        Catch ex As Exception
            If MyStream IsNot Nothing Then MyStream.Close()
            MyLibs.UI.ShowError("ClassSCSBaseFile.LoadEntries: Error: " & ex.Message)
        End Try

    End Sub

    Private Sub LoadFileNamesFromEntries()
        MyLibs.UI.SetWorkingPanelText("Analysing " & MyLibs.Files.GetFileNoPath(FileName) & " ...")

        ' The top-level directory listing is found by this fixed hash rather than by a path.
        Dim TempDirectoryEntry As ClassSCSBaseEntry = GetEntry(UInt64.Parse("11160318154034397263"))
        If TempDirectoryEntry IsNot Nothing Then
            Dim TempPath As String = ""

            ' TempPath stays empty because folder names from GetFolderNamesInEntry are already
            ' full paths. Example: a top listing "*def" and "*map", where "def" lists "*vehicle"
            ' and "x.sii", yields the folders "def", "def/vehicle" and "map", and "def/x.sii" is
            ' hashed to find and name its entry.
            Dim TempFoldersList As List(Of String) = GetFolderNamesInEntry(TempDirectoryEntry, TempPath)
            MyLibs.UI.AddToWorkProgressTotal(TempFoldersList.Count)
            For Each TempFolder As String In TempFoldersList
                Dim TempDirectoryListEntry As ClassSCSBaseEntry = GetEntry(TempFolder)
                If TempDirectoryListEntry IsNot Nothing Then
                    Dim TempFilesList As List(Of String) = GetFileNamesInEntry(TempDirectoryListEntry, TempPath)
                    MyLibs.UI.AddToWorkProgressTotal(TempFilesList.Count)
                    For Each TempFile As String In TempFilesList
                        ' A trailing line feed leaves an empty item, hashed here as "def/"; it
                        ' gets a name only if an entry with that hash exists.
                        Dim TempFileEntry As ClassSCSBaseEntry = GetEntry(TempFolder & "/" & TempFile)
                        If TempFileEntry IsNot Nothing Then
                            TempFileEntry.EntryFileName = TempFolder & "/" & TempFile
                        End If
                        MyLibs.UI.IncreaseWorkProgressValue(1)
                        If MyLibs.UI.WorkCanceled Then Exit For
                    Next
                Else
                    MyLibs.UI.ShowError("ClassSCSBaseFile.GetFileNamesFromEntries: Entry not found for folder: " & TempFolder)
                End If
                MyLibs.UI.IncreaseWorkProgressValue(1)
                If MyLibs.UI.WorkCanceled Then Exit For
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lines starting with "*" in a listing are subfolders. Each is added with the current path
    ''' and, if it has its own listing entry, searched again with "/" appended, so nested folders
    ''' come back as "a", "a/b", "a/b/c". The result is sorted.
    ''' </summary>
    Private Function GetFolderNamesInEntry(ByRef TempEntry As ClassSCSBaseEntry,
                                           ByVal TempCurrentPath As String) As List(Of String)
        Dim TempResult As New List(Of String)
        ' NUL characters are stripped before splitting on line feeds, so each list item is one
        ' line of the listing.
        Dim TempList As List(Of String) = MyLibs.General.ByteArrayToString(TempEntry.GetExtractedData).Replace(Chr(0), "").Split(Chr(10)).ToList
        MyLibs.UI.AddToWorkProgressTotal(TempList.Count)
        For Each TempItem As String In TempList
            If TempItem.StartsWith("*") Then
                TempResult.Add(TempCurrentPath & TempItem.Substring(1))
                Dim TempSubEntry As ClassSCSBaseEntry = GetEntry(TempCurrentPath & TempItem.Substring(1))
                If TempSubEntry IsNot Nothing Then
                    'Recurse through subfolders.
                    Dim TempList2 As List(Of String) = GetFolderNamesInEntry(TempSubEntry, TempCurrentPath & TempItem.Substring(1) & "/")
                    MyLibs.UI.AddToWorkProgressTotal(TempList2.Count)
                    For Each TempItem2 As String In TempList2
                        TempResult.Add(TempItem2)
                        MyLibs.UI.IncreaseWorkProgressValue(1)
                        If MyLibs.UI.WorkCanceled Then Exit For
                    Next
                End If
            End If
            MyLibs.UI.IncreaseWorkProgressValue(1)
            If MyLibs.UI.WorkCanceled Then Exit For
        Next
        TempResult = MyLibs.General.GetSortedListOfString(TempResult)
        Return TempResult
    End Function

    ''' <summary>
    ''' The complement of GetFolderNamesInEntry: lines without "*" are file names, returned sorted
    ''' and without any path; TempCurrentPath is not used.
    ''' </summary>
    Private Function GetFileNamesInEntry(ByRef TempEntry As ClassSCSBaseEntry,
                                         ByVal TempCurrentPath As String) As List(Of String)
        Dim TempResult As New List(Of String)
        Dim TempList As List(Of String) = MyLibs.General.ByteArrayToString(TempEntry.GetExtractedData).Replace(Chr(0), "").Split(Chr(10)).ToList
        MyLibs.UI.AddToWorkProgressTotal(TempList.Count)
        For Each TempItem As String In TempList
            If TempItem.StartsWith("*") = False Then
                TempResult.Add(TempItem)
            End If
            MyLibs.UI.IncreaseWorkProgressValue(1)
        Next
        TempResult = MyLibs.General.GetSortedListOfString(TempResult)
        Return TempResult
    End Function

    Private Function GetValueFileNamesOfKnownEntries() As List(Of String)
        Dim TempResult As New List(Of String)
        For Each TempItem As KeyValuePair(Of String, ClassSCSBaseEntry) In Entries
            If TempItem.Value.EntryFileName <> "" Then
                TempResult.Add(TempItem.Value.EntryFileName)
            End If
        Next
        TempResult = MyLibs.General.GetSortedListOfString(TempResult)
        Return TempResult
    End Function

    Private Function GetValueIsMapDLC() As Boolean
        Dim TempResult As Boolean = False
        Dim MyFileName As String = MyLibs.Files.GetFileNoPath(FileName)
        ' Cuts the last four characters whatever they are, so "x.scs" gives "x"; a file name
        ' shorter than four characters throws ArgumentOutOfRangeException.
        Dim MyMapName As String = MyFileName.Substring(0, MyFileName.Length - ".scs".Length)
        ' The manifest is looked up at the archive's top level as the archive name plus
        ' ".manifest.sii".
        Dim MyEntry As ClassSCSBaseEntry = GetEntry(MyMapName & ".manifest.sii")
        If MyEntry IsNot Nothing Then
            Dim MyFileLines As List(Of String) = MyLibs.General.ByteArrayToString(MyEntry.GetExtractedData).Split(Chr(10)).ToList
            For Each TextLine As String In MyFileLines
                ' Spaces and tabs are removed first, so "features[]: map" matches; any matching
                ' line sets the result, and the scan does not stop early.
                If TextLine.Replace(" ", "").Replace(Chr(9), "").Contains("features[]:map") Then
                    TempResult = True
                End If
            Next
        End If

        Return TempResult
    End Function


End Class
