Imports System.IO
Imports System.IO.Compression
Imports System.Text

''' <summary>
''' Stand-in for scs_extractor.exe: scs_extractor "&lt;archive&gt;" "&lt;dest&gt;" extracts every entry of an archive in the
''' form ClassSCSBaseFile reads (entry count at 12, table offset at 16, 32-byte entries: CityHash64 of the path, data
''' offset, flags 1 listing + 2 gzipped, crc, size, stored size) into dest with its subfolders, walking the folder
''' listings from the root's (the hash of "").
''' </summary>
Module ModuleScsExtractor

    Private Data As Byte()
    Private Entries As New Dictionary(Of ULong, Integer)

    Sub Main(TempArgs As String())
        Data = File.ReadAllBytes(TempArgs(0))
        For TempIndex As Integer = 0 To CInt(BitConverter.ToUInt32(Data, 12)) - 1
            Dim TempEntry As Integer = CInt(BitConverter.ToUInt32(Data, 16)) + TempIndex * 32
            Entries(BitConverter.ToUInt64(Data, TempEntry)) = TempEntry
        Next
        ExtractFolder("", TempArgs(1))
    End Sub

    ''' <summary>
    ''' Lines starting with "*" are subfolders, the others files; NULs in a listing are ignored.
    ''' </summary>
    Private Sub ExtractFolder(TempFolder As String, TempDest As String)
        For Each TempItem As String In Encoding.UTF8.GetString(GetEntryData(TempFolder)).Replace(Chr(0), "").Split(Chr(10))
            Dim TempPath As String = If(TempFolder = "", "", TempFolder & "/") & TempItem.TrimStart("*"c)
            If TempItem.StartsWith("*") Then
                ExtractFolder(TempPath, TempDest)
            ElseIf TempItem <> "" AndAlso Entries.ContainsKey(CityHash.CityHash.CityHash64(TempPath)) Then
                Dim TempTarget As String = Path.Combine(TempDest, TempPath)
                Directory.CreateDirectory(Path.GetDirectoryName(TempTarget))
                File.WriteAllBytes(TempTarget, GetEntryData(TempPath))
            End If
        Next
    End Sub

    Private Function GetEntryData(TempPath As String) As Byte()
        Dim TempEntry As Integer = Entries(CityHash.CityHash.CityHash64(TempPath))
        Dim TempBytes As Byte() = New Byte(CInt(BitConverter.ToUInt32(Data, TempEntry + 28)) - 1) {}
        Array.Copy(Data, CLng(BitConverter.ToUInt64(Data, TempEntry + 8)), TempBytes, 0, TempBytes.Length)
        If (BitConverter.ToUInt32(Data, TempEntry + 16) And 2UI) = 0 Then Return TempBytes
        Using TempStream As New MemoryStream
            Using TempZip As New GZipStream(New MemoryStream(TempBytes), CompressionMode.Decompress)
                TempZip.CopyTo(TempStream)
            End Using
            Return TempStream.ToArray
        End Using
    End Function

End Module
