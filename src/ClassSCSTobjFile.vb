' Reads and writes binary tobj texture files. The raw bytes stay in TobjData. The first 48 bytes
' are copied into SDecodedData by marshalling, and the texture paths are parsed from offset 40 as
' records: a 4-byte length, a 4-byte field, then that many ASCII characters. Save calls
' EncodeData, which writes the structure back over the start of the existing bytes. Because of
' that, a Load or LoadFromBytes must come first, and SetFileData must run before Save if Files was
' changed. Errors are reported through MyLibs.UI.ShowError and not thrown to the caller.
Imports System.Runtime.InteropServices

Public Class ClassSCSTobjFile
    Public Filename As String = ""
    Private TobjData() As Byte
    Public Files As New List(Of String)
    ''' <summary>
    ''' Offset of the first path record, right after the 40 fixed header bytes.
    ''' </summary>
    Private Const FirstFileStart As Integer = 40
    Public DecodedData As New SDecodedData


    Public Enum EMapType As Byte
        Map1D = &H1
        Map2D = &H2
        Map3D = &H3
        MapUnknown = &H4
        MapCube = &H5
    End Enum

    Public Enum EFilter As Byte
        Nearest = 0 '&H0
        Linear = 1 '&H1
        Unknown1 = 2 '&H2
        DefaultValue = 3 '&H3
    End Enum

    Public Enum EAddr As Byte
        Repeat = 0 '&H0
        Clamp = 1 '&H1
        ClampToEdge = 2 '&H2
        ClampToBorder = 3 '&H3
        Mirror = 4 '&H4
        MirrorClamp = 5 '&H5
        MirrorClampToEdge = 6 '&H6
    End Enum

    ''' <summary>
    ''' Sequential layout of 5 UInt32 (20 bytes), one UInt16 (2), 18 single bytes and 2 UInt32 (8),
    ''' 48 bytes in all; NameLen and Unk12 fall on offsets 40 and 44, the prefix of the first path
    ''' record.
    ''' </summary>
    Public Structure SDecodedData
        Public Magic As UInt32
        Public Unk0 As UInt32
        Public Unk1 As UInt32
        Public Unk2 As UInt32
        Public Unk3 As UInt32
        Public Unk4 As UInt16
        Public Bias As Byte
        Public Unk4_0 As Byte
        Public MapType As EMapType
        Public Unk5 As Byte 'on map cube something
        Public MagFilter As EFilter
        Public MinFilter As EFilter
        Public MipFilter As EFilter
        Public Unk6 As Byte
        Public AddrU As EAddr
        Public AddrV As EAddr
        Public AddrW As EAddr
        Public UI As Byte
        Public Unk7 As Byte
        Public Unk8 As Byte
        Public Unk9 As Byte 'dark color or something
        Public Unk10 As Byte 'normal or something
        Public IsNormal As Byte
        Public Unk11 As Byte
        Public NameLen As UInt32
        Public Unk12 As UInt32
    End Structure


    Public Shared Function EAddrValueFromString(TempString As String) As EAddr
        ' Enum.Parse takes a member name or a numeric string and throws on unknown text; the
        ' Object result is converted implicitly to the enum.
        Return [Enum].Parse(GetType(EAddr), TempString)
    End Function

    Public Shared Function EMapTypeValueFromString(TempString As String) As EMapType
        Return [Enum].Parse(GetType(EMapType), TempString)
    End Function

    Public Shared Function EFilterValueFromString(TempString As String) As EFilter
        Return [Enum].Parse(GetType(EFilter), TempString)
    End Function


    ''' <summary>
    ''' Filename is not set here, so a later Save needs an explicit file name.
    ''' </summary>
    Public Sub LoadFromBytes(TempData() As Byte)
        TobjData = TempData

        'Get the file data
        GetFileData()

        DecodeData()
    End Sub

    Public Sub Load(TempFilename As String)
        Filename = TempFilename

        TobjData = IO.File.ReadAllBytes(TempFilename)

        'Get the file data
        GetFileData()

        DecodeData()
    End Sub

    ''' <summary>
    ''' An empty argument falls back to the name given to Load.
    ''' </summary>
    Public Sub Save(Optional TempFilename As String = "")
        If TempFilename = "" Then
            TempFilename = Filename
        End If

        If IO.File.Exists(TempFilename) Then
            IO.File.Delete(TempFilename)
        End If

        If Not IO.Directory.Exists(MyLibs.Files.GetFilePath(TempFilename)) Then
            IO.Directory.CreateDirectory(MyLibs.Files.GetFilePath(TempFilename))
        End If

        ' Only the header is re-encoded here; the path records are whatever SetFileData last
        ' placed in TobjData.
        EncodeData()

        IO.File.WriteAllBytes(TempFilename, TobjData)
    End Sub

    ''' <summary>
    ''' Rebuilds TobjData from the bytes before offset 40 followed by one record per entry in Files,
    ''' so the path section follows the list.
    ''' </summary>
    Public Sub SetFileData()
        Dim TempFilesData(-1) As Byte
        TempFilesData = MyLibs.General.GetBytesFromByteArray(TobjData, 0, FirstFileStart)

        For Each File In Files
            TempFilesData = MyLibs.General.AddBytesToByteArray(TempFilesData, GetSingleFileDataBytes(File))
        Next

        TobjData = TempFilesData
    End Sub

    Public Function GetStructureNamesValues() As Dictionary(Of String, Object)
        Dim TempDict As New Dictionary(Of String, Object)

        TempDict = MyLibs.General.GetStructureNamesValues(DecodedData)

        Return TempDict
    End Function

    Private Function GetSingleFileDataBytes(TempFile As String) As Byte()
        Dim TempBytes() As Byte
        ReDim TempBytes(-1)

        ' ASCII encoding yields one byte per character, so the character count equals the byte
        ' count written below.
        Dim FileNameChars As UInt32 = TempFile.Length

        TempBytes = MyLibs.General.AddBytesToByteArray(TempBytes, BitConverter.GetBytes(FileNameChars))

        Dim FileNullbyte As UInt32 = &H0 'BitConverter.ToUInt32(TobjData, 44) = 0 every time so far?
        TempBytes = MyLibs.General.AddBytesToByteArray(TempBytes, BitConverter.GetBytes(FileNullbyte))

        TempBytes = MyLibs.General.AddBytesToByteArray(TempBytes, Text.Encoding.ASCII.GetBytes(TempFile))

        Return TempBytes
    End Function

    Private Sub GetFileData()
        Files.Clear()
        Try
            ' The first record's length sits at offset 40 and its text starts at offset 48, after
            ' the length and the 4-byte field.
            Dim FileNameChars As UInt32 = BitConverter.ToUInt32(TobjData, FirstFileStart)

            Dim FirstFileName As String = ""
            ' For a length of 10 the characters are bytes 48 to 57; each byte becomes one
            ' character through Chr.
            For i As Int32 = 48 To 48 + FileNameChars - 1
                FirstFileName &= Chr(TobjData(i))
            Next
            Files.Add(FirstFileName)

            'see if there is more
            If TobjData.Length > FileNameChars + 40 + 8 Then
                ' The next record starts at length + 48, so 58 in the example above.
                Dim Index As Int32 = FileNameChars + 40 + 8
                Dim LastIndex As Int32 = -1

                ' The loop ends at the end of the data, or when a record fails and leaves Index
                ' unchanged, which also keeps the loop from running forever.
                Do While Index < TobjData.Length And Index <> LastIndex
                    LastIndex = Index

                    Dim TempString As String = GetFileDataSingleFile(Index)
                    ' Index moves only when a record was read, so a failed record adds nothing.
                    If Index <> LastIndex Then
                        Files.Add(TempString)
                    End If
                Loop
            End If
        Catch ex As Exception
            MyLibs.UI.ShowError("ClassSCSTobjFile: GetFileData: Error: " & ex.Message)

            ' Text tobj files fail the binary parse, so this hint follows the error.
            MyLibs.UI.ShowError("The file " & Filename & " might be a plain text tobj file. The tobj editor should be used to open binary tobj files.")
        End Try
    End Sub

    ''' <summary>
    ''' TempIndex is passed ByRef and moves past the record only when the read succeeds: at 58 with
    ''' length 12 the name is bytes 66 to 77 and TempIndex becomes 78.
    ''' </summary>
    Private Function GetFileDataSingleFile(ByRef TempIndex As Int32) As String

        Dim TempString As String = ""

        Try
            Dim FileNameChars As UInt32 = BitConverter.ToUInt32(TobjData, TempIndex)

            Dim FileNullbyte As UInt32 = BitConverter.ToUInt32(TobjData, TempIndex + 4)

            Dim SingleFileName As String = ""
            For i As Int32 = TempIndex + 8 To TempIndex + 8 + FileNameChars - 1
                SingleFileName &= Chr(TobjData(i))
            Next

            TempString = SingleFileName

            TempIndex = TempIndex + 8 + FileNameChars
        Catch ex As Exception
            MyLibs.UI.ShowError("ClassSCSTobjFile: GetFileDataSingleFile: Error: " & ex.Message)
        End Try

        Return TempString
    End Function


    Private Sub DecodeData()
        'marshalling code from: https://stackoverflow.com/a/12168802
        Try
            Dim ReadInSize = Marshal.SizeOf(GetType(SDecodedData))
            ' The structure needs 48 bytes; shorter data would read past the array, so it is
            ' refused with a readable message.
            If TobjData.Length < ReadInSize Then
                Throw New Exception("The data is shorter than the " & ReadInSize & "-byte header.")
            End If
            ' The array is pinned so the garbage collector cannot move it while its address is
            ' copied from, and the handle is freed right after.
            Dim TheStructureHandler = Runtime.InteropServices.GCHandle.Alloc(TobjData, Runtime.InteropServices.GCHandleType.Pinned)
            DecodedData = Marshal.PtrToStructure(Of SDecodedData)(TheStructureHandler.AddrOfPinnedObject)
            TheStructureHandler.Free()
        Catch ex As Exception
            MyLibs.UI.ShowError("ClassSCSTobjFile.DecodeData: There was an error decoding the file: " & ex.Message)
        End Try
    End Sub

    Private Sub EncodeData()
        'get size of datastruct in bytes
        Try
            ' NameLen at offset 40 is the length of the first path record, so it is taken from
            ' Files(0); an empty Files throws here, the error is shown, and the bytes stay
            ' unchanged.
            DecodedData.NameLen = Files(0).Length
            Dim DataHandleSize = Marshal.SizeOf(GetType(SDecodedData))
            'This allowes to reference TobjData to be filled with data back like a referece so its usable in the rest of the code. Also just like this, so inverse of above.
            Dim DataHandle = Runtime.InteropServices.GCHandle.Alloc(TobjData, Runtime.InteropServices.GCHandleType.Pinned)
            ' Copies the 48 structure bytes back over the start of the pinned TobjData; the rest
            ' of the array is kept.
            Marshal.StructureToPtr(Of SDecodedData)(DecodedData, DataHandle.AddrOfPinnedObject, True)
            DataHandle.Free()
        Catch ex As Exception
            MyLibs.UI.ShowError("ClassSCSTobjFile.EncodeData: There was an error encoding the file: " & ex.Message)
        End Try
    End Sub
End Class
