' Represents one entry in an SCS archive: a fixed binary record mapped onto SEntry, plus the
' archive path needed to read its payload. DecodeData and EncodeData convert between record bytes
' and SEntry by marshalling, so the structure's field order is the byte layout. GetExtractedData
' reads the payload at Data.Offset from BaseFileName, GZip-inflates it for compressed types, trims
' it to UncompressedSize and unwraps "3nK" content. EntryDataType, SaveExtractedDataAs and
' IsExtractedDataTheSameAs all go through that method, so each of them reads the archive again.
Imports System.IO
Imports System.Runtime.InteropServices
Public Class ClassSCSBaseEntry
    '.File Header
    'https://forum.scssoft.com/viewtopic.php?t=47180

    'Internal Name =                [64-bit hash using cityhash64](hashed without a null terminator)
    'Data Offset =                  [uint 64] Offset of data relative to start of file.
    'Unknown 1 =                    [uint 32] Possibly flags? | Always 1.
    'Type =                         [uint 32]
    'CRC =                          [uint 32]
    '# File-Specific Data Section  [Detail below]

    '#Type
    '    Type | Description                            | Type Value ,
    '    0x00   Uncompressed File                       = 0u
    '    0x01   Folder Names and Uncompressed File Names = 1u
    '    0x02   Compressed File                         = 2u
    '    0x03   Folder Names and Compressed File Names  = 3u
    '    0x04   Uncompressed File                        = 4u
    '    0x05   Folder Names and Uncompressed File Names = 5u
    '    0x06   Compressed File                          = 6u
    '    0x07   Folder Names and Compressed File Names   = 7u

    '# File-Specific Data Section
    '    #If Uncompressed file
    '        File Size        = [uint 32] Original (uncompressed) size of file
    '    # End
    '    #If Folder Names and Uncompressed File Names
    '        Size             = [uint 32] Filled with 0xFF up to total size
    '        Folder Names Data = Scs_Folder_Names_Data
    '        File Names Data   = Scs_File_Names_Data
    '    #End
    '    #If Compressed file
    '        Uncompressed Size = [uint 32]
    '        Compressed Size   = [uint 32]
    '        Data              = [GZip]
    '    #End
    '    #If Folder Names and Compressed File Names
    '        Uncompressed Size = [uint 32]
    '        Compressed Size   = [uint 32]
    '        Folder Names Data = ZLib(Scs_Folder_Names_Data)
    '        Files Names Data  = ZLib(Scs_File_Names_Data)
    '    #End


    Public Structure SEntry
        Public Hash As ULong
        Public Offset As UInt32
        Public Unknown As UInt32
        Public EntryType As EEntryType
        Public CRC As UInt32
        Public UncompressedSize As UInt32
        Public CompressedSize As UInt32
    End Structure
    ''' <summary>
    ''' Values 4 to 7 mirror 0 to 3, and IsCompressed and IsFolderNameOrFileName accept both members
    ''' of each pair.
    ''' </summary>
    Public Enum EEntryType As UInt32
        UncompressedFile = 0
        UncompressedFolderAndFileNames = 1
        CompressedFile = 2
        CompressedFolderNamesAndFileNames = 3

        UncompressedFile2 = 4
        UncompressedFolderAndFileNames2 = 5
        CompressedFile2 = 6
        CompressedFolderNamesAndFileNames2 = 7
    End Enum
    ''' <summary>
    ''' GetEntryDataType assigns City_Data, DDS, Material, Sii and Folders_Files; Other and Sui are
    ''' not assigned anywhere in this class.
    ''' </summary>
    Public Enum EEntryDataType
        Unknown = 0
        City_Data = 1
        DDS = 2
        Folders_Files = 3
        Material = 4

        Sii = 5
        Other = 6
        Sui = 7
    End Enum

    ''' <summary>
    ''' Path of the archive holding the entry; GetExtractedData returns an empty array when this
    ''' file does not exist.
    ''' </summary>
    Public BaseFileName As String = ""
    Public EntryFileName As String = ""
    Public Data As New SEntry With {
        .CompressedSize = 0,
        .CRC = 0,
        .EntryType = EEntryType.UncompressedFile,
        .Hash = 0,
        .Offset = 0,
        .UncompressedSize = 0,
        .Unknown = 0
    }

    Public ReadOnly Property IsFolderNameOrFileName As Boolean
        Get
            ' True for types 1, 3, 5 and 7.
            Return Data.EntryType = EEntryType.CompressedFolderNamesAndFileNames Or
                   Data.EntryType = EEntryType.CompressedFolderNamesAndFileNames2 Or
                   Data.EntryType = EEntryType.UncompressedFolderAndFileNames Or
                   Data.EntryType = EEntryType.UncompressedFolderAndFileNames2
        End Get
    End Property
    Public ReadOnly Property IsCompressed As Boolean
        Get
            ' True for types 2, 3, 6 and 7.
            Return (Data.EntryType = EEntryType.CompressedFile Or
                   Data.EntryType = EEntryType.CompressedFile2 Or
                   Data.EntryType = EEntryType.CompressedFolderNamesAndFileNames Or
                   Data.EntryType = EEntryType.CompressedFolderNamesAndFileNames2)
        End Get
    End Property

    ''' <summary>
    ''' Computed on each read by marshalling the current Data into a new array.
    ''' </summary>
    Public ReadOnly Property DataBytes As Byte()
        Get
            Return EncodeData()
        End Get
    End Property
    ''' <summary>
    ''' Copies only Data; BaseFileName and EntryFileName stay empty in the clone.
    ''' </summary>
    Public ReadOnly Property Clone As ClassSCSBaseEntry
        Get
            Return GetClone()
        End Get
    End Property
    ''' <summary>
    ''' Each read extracts and inspects the payload again.
    ''' </summary>
    Public ReadOnly Property EntryDataType As EEntryDataType
        Get
            Return GetEntryDataType()
        End Get
    End Property
    Public Shared Function EEntryDataTypeValueFromString(TempString As String) As EEntryDataType
        ' Enum.Parse is case-sensitive here and throws ArgumentException for a name that is not a
        ' member.
        Return [Enum].Parse(GetType(EEntryDataType), TempString)
    End Function
    ''' <summary>
    ''' Clears only the two sizes, leaving hash, offset, type and CRC as they were.
    ''' </summary>
    Public Sub SetDataToZero()

        Data.UncompressedSize = 0
        Data.CompressedSize = 0
    End Sub
    Public Sub DecodeData(TempData As Byte())
        Data = New SEntry
        Try
            Dim size As Integer = Marshal.SizeOf(GetType(SEntry))
            ' TempData must hold at least Marshal.SizeOf(SEntry) bytes, and pinning keeps the
            ' array from moving while its address is read; on failure Data stays the zeroed
            ' structure assigned above.
            Dim pinnedData As GCHandle = GCHandle.Alloc(TempData, GCHandleType.Pinned)
            Data = Marshal.PtrToStructure(pinnedData.AddrOfPinnedObject, GetType(SEntry))
            pinnedData.Free()
        Catch ex As Exception
            UI.ShowError("Error: " & ex.Message)
        End Try
    End Sub
    Public Function GetFileBytes(TempFilename As String) As Byte()
        ' Data.Offset and Data.CompressedSize are passed as position and length for every entry
        ' type, so CompressedSize also sets the length read for uncompressed entries.
        Return Files.ReadBytesFromFile(TempFilename, Data.Offset, Data.CompressedSize, Nothing)
    End Function
    Public Sub SetHashFromString(TempString As String)
        Data.Hash = CityHash.CityHash.CityHash64(TempString)
    End Sub

    Public Function GetExtractedDataAsString() As String
        Return General.ByteArrayToString(GetExtractedData)
    End Function
    Public Function GetExtractedData() As Byte()
        Dim NewData As Byte() = New Byte() {}
        If File.Exists(BaseFileName) Then
            Try
                Dim bData As Byte() = GetFileBytes(BaseFileName)

                If IsCompressed Then

                    Using ms As New MemoryStream(bData)
                        Using gz As New IO.Compression.GZipStream(ms, IO.Compression.CompressionMode.Decompress)
                            ' VB array bounds are inclusive, so this buffer holds UncompressedSize
                            ' + 1 bytes; the GZip output is written straight into it through a
                            ' MemoryStream that wraps the array.
                            ReDim NewData(Data.UncompressedSize)
                            Dim msTemp As New MemoryStream(NewData)
                            gz.CopyTo(msTemp)

                        End Using
                    End Using
                Else
                    NewData = bData

                End If
                ' Trims to exactly UncompressedSize bytes; for example, 101 bytes with a size of
                ' 100 become 100. This removes the extra byte from the ReDim above and any excess
                ' from a longer raw read.
                If NewData.Length > Data.UncompressedSize Then
                    ReDim Preserve NewData(Data.UncompressedSize - 1)
                End If

            Catch ex As Exception
                ' Any read or inflate error is reported and yields an empty array.
                NewData = New Byte() {}
                UI.ShowError("ClassSCSBaseEntry.GetExtractedData: Error: " & ex.Message)
            End Try
        End If

        ' The "3nK" check runs after decompression, so wrapped content is unwrapped whether or not
        ' the entry was compressed.
        If General.DoesByteArrayStartWith("3nK", NewData, 0) Then
            NewData = Decode3nKData(NewData)
        End If

        Return NewData
    End Function
    Public Sub SaveExtractedDataAs(TempFileName As String)
        Try
            ' GetExtractedData reports its own errors and returns an empty array, so an unreadable
            ' entry can still produce an empty file here.
            File.WriteAllBytes(TempFileName, GetExtractedData)
        Catch ex As Exception
            UI.ShowError("ClassSCSBaseEntry.SaveExtractedDataAs:" & vbCrLf &
                         "Base file: " & BaseFileName & vbCrLf &
                         "Entry: " & EntryFileName & vbCrLf &
                         "Error: " & ex.Message)
        End Try
    End Sub
    Public Function IsExtractedDataTheSameAs(ByRef TempData As Byte()) As Boolean
        Dim Result As Boolean = True
        Dim BaseSavedData As Byte() = GetExtractedData()
        ' Differing lengths give False at once; otherwise every byte is compared and any mismatch
        ' gives False.
        If BaseSavedData.Length = TempData.Length Then
            For i As Integer = 0 To TempData.Length - 1
                If BaseSavedData(i) <> TempData(i) Then
                    Result = False

                End If
            Next
        Else
            Result = False
        End If
        Return Result
    End Function

#Region "Private Functions"
    Private Function EncodeData()
        ' Sized to the marshalled size of SEntry; if marshalling fails, the zero-filled array is
        ' still returned.
        Dim bData() As Byte = New Byte(Marshal.SizeOf(GetType(SEntry)) - 1) {}
        Try
            Dim size As Integer = Marshal.SizeOf(GetType(SEntry))
            Dim pinnedData As GCHandle = GCHandle.Alloc(bData, GCHandleType.Pinned)
            Marshal.StructureToPtr(Data, pinnedData.AddrOfPinnedObject, True)
            pinnedData.Free()
        Catch ex As Exception
            UI.ShowError("ClassSCSTobjFile.EncodeData: There was an error encoding the file: " & ex.Message)
        End Try
        Return bData
    End Function

    Private Function GetClone() As ClassSCSBaseEntry
        Return New ClassSCSBaseEntry With {
            .Data = New SEntry With {
                    .CompressedSize = Data.CompressedSize,
                    .CRC = Data.CRC,
                    .EntryType = Data.EntryType,
                    .Hash = Data.Hash,
                    .Offset = Data.Offset,
                    .UncompressedSize = Data.UncompressedSize,
                    .Unknown = Data.Unknown
                }
        }
    End Function
    Private Function GetEntryDataType() As EEntryDataType
        Dim Result As EEntryDataType = EEntryDataType.Unknown

        ' The payload is already unwrapped from "3nK" here, so signatures are checked on the
        ' decoded bytes.
        Dim TempData As Byte() = GetExtractedData()

        ' Each test needs more bytes than its marker, and later matches override earlier ones; the
        ' Sii test needs at least 14 bytes and also accepts "SiiNunit" starting at byte 3.
        If TempData.Length > "city_data:".Length Then
            If General.DoesByteArrayStartWith("city_data", TempData, 0) Then
                Result = EEntryDataType.City_Data
            End If
        End If

        If TempData.Length > "DDS".Length Then
            If General.DoesByteArrayStartWith("DDS", TempData, 0) Then
                Result = EEntryDataType.DDS
            End If
        End If
        If TempData.Length > "material".Length Then
            If General.DoesByteArrayStartWith("material", TempData, 0) Then
                Result = EEntryDataType.Material
            End If
        End If
        If TempData.Length > "SiiNunit".Length + 5 Then
            If General.DoesByteArrayStartWith("SiiNunit", TempData, 0) Then
                Result = EEntryDataType.Sii
            ElseIf General.DoesByteArrayStartWith("SiiNunit", TempData, 3) Then
                Result = EEntryDataType.Sii
            End If
        End If

        ' Folder and file-name entries are labelled from the entry type only when no content
        ' signature matched.
        If Result = EEntryDataType.Unknown Then
            If IsFolderNameOrFileName Then
                Result = EEntryDataType.Folders_Files
            End If
        End If

        Return Result
    End Function
    Private Function Decode3nKData(ByRef TempSource As Byte()) As Byte()
        ' An upper bound of Length - 8 gives Length - 7 output bytes, and output byte i comes from
        ' source byte i + 6, after the six leading bytes.
        Dim TempNewData(TempSource.Length - 8) As Byte
        ' Key extraction
        Dim keyBase As Byte = TempSource(5)
        ' Each byte is decoded by xoring it with a key derived from its index
        For i As ULong = 0 To TempNewData.Length - 1
            ' The mixed key is masked with And 255 so that CByte accepts it; after each byte,
            ' keyBase is incremented and wraps from 255 to 0.
            TempNewData(i) = CByte(TempSource(i + 6) Xor ((((keyBase << 2) Xor Not keyBase) << 3) Xor keyBase) And 255)
            keyBase = CByte((keyBase + 1) And 255)
        Next
        Return TempNewData

    End Function
#End Region

End Class
