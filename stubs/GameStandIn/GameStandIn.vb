Imports System.IO
Imports System.IO.Compression
Imports System.Text

''' <summary>
''' Stand-in for the games (Euro Truck Simulator 2, American Truck Simulator), which can't be had here. Prepares both
''' under a HOME folder from the plain files in Game\ beside it: Documents\ becomes each game's data folder (each folder
''' in its mod\ zipped), each folder of Common\ and of the game's own ETS2\ or ATS\ (which wins on a shared path) is
''' packed into the install folder as &lt;name&gt;.scs, and the program's Config.txt holds a returning user's answers and
''' folders. Run as "GameStandIn.exe &lt;home&gt;", or call Prepare from a test.
''' </summary>
Public Class GameStandIn

    Public Shared Sub Main(TempArgs As String())
        Prepare(TempArgs(0))
    End Sub

    ''' <summary>
    ''' TempHome should be empty. Per game it gets "&lt;game name&gt;" (data folder), "steamapps/common/&lt;game name&gt;"
    ''' (install folder) and "Base/&lt;game name&gt;" (base folder); then "Dradetix's Easy Modding Data/Config.txt".
    ''' </summary>
    Public Shared Sub Prepare(TempHome As String)
        Dim TempSource As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Game")
        ' The answers to the first start's boxes, and the update check asking this machine.
        Dim TempConfig As New List(Of String) From {"[FMain.ScsToZipFileWarning]", "true", "[ClassLibWebRemote.VerifyForUpdates]", "1", "[InternetAgreed]", "true", "[UseLocalHost]", "true"}
        For Each TempGame As String In {"ETS2", "ATS"}
            Dim TempName As String = If(TempGame = "ETS2", "Euro Truck Simulator 2", "American Truck Simulator")
            Dim TempDataFolder As String = Path.Combine(TempHome, TempName)
            Dim TempGameFolder As String = Path.Combine(TempHome, "steamapps", "common", TempName)
            Dim TempBaseFolder As String = Path.Combine(TempHome, "Base", TempName)
            For Each TempFile As String In Directory.GetFiles(Path.Combine(TempSource, "Documents"), "*", SearchOption.AllDirectories)
                Dim TempTarget As String = TempDataFolder & TempFile.Substring(Path.Combine(TempSource, "Documents").Length)
                Directory.CreateDirectory(Path.GetDirectoryName(TempTarget))
                File.Copy(TempFile, TempTarget)
            Next
            For Each TempMod As String In Directory.GetDirectories(Path.Combine(TempDataFolder, "mod"))
                ZipFile.CreateFromDirectory(TempMod, TempMod & ".zip")
                Directory.Delete(TempMod, True)
            Next
            Directory.CreateDirectory(TempGameFolder)
            Directory.CreateDirectory(TempBaseFolder)
            For Each TempArchive In Directory.GetDirectories(Path.Combine(TempSource, "Common")).Concat(Directory.GetDirectories(Path.Combine(TempSource, TempGame))).GroupBy(Function(TempFolder) Path.GetFileName(TempFolder))
                PackArchive(TempArchive, Path.Combine(TempGameFolder, TempArchive.Key & ".scs"))
            Next
            ' The program keeps these folders with a closing "\".
            TempConfig.AddRange({"[ClassSCS.GameFolder" & TempGame & "]", TempGameFolder & "\", "[ClassSCS.DataFolder" & TempGame & "]", TempDataFolder & "\", "[ClassSCS.BaseFolder" & TempGame & "]", TempBaseFolder & "\"})
        Next
        ' The user's Desktop, which a Windows profile always has (Get Known Items writes there by default).
        Directory.CreateDirectory(Path.Combine(TempHome, "Desktop"))
        Directory.CreateDirectory(Path.Combine(TempHome, "Dradetix's Easy Modding Data"))
        File.WriteAllLines(Path.Combine(TempHome, "Dradetix's Easy Modding Data", "Config.txt"), TempConfig)
    End Sub

    ''' <summary>
    ''' Writes the archive as ClassSCSBaseFile reads it: the entry count at 12 and the table offset (4096) at 16, then one
    ''' 32-byte entry per folder listing and file (CityHash64 of its path, data offset, flags 1 listing + 2 compressed,
    ''' crc 0, size, stored size), then the data. A listing has one line per item, "*name" for a subfolder; the root's
    ''' path is "". An item is stored gzipped when that makes it smaller. A later folder wins on a shared path.
    ''' </summary>
    Private Shared Sub PackArchive(TempFolders As IEnumerable(Of String), TempArchive As String)
        Dim TempFiles As New SortedDictionary(Of String, String)(StringComparer.Ordinal)
        Dim TempListings As New SortedDictionary(Of String, List(Of String))(StringComparer.Ordinal) From {{"", New List(Of String)}}
        For Each TempFolder As String In TempFolders
            For Each TempFile As String In Directory.GetFiles(TempFolder, "*", SearchOption.AllDirectories)
                TempFiles(TempFile.Substring(TempFolder.Length + 1).Replace("\", "/")) = TempFile
            Next
        Next
        For Each TempPath As String In TempFiles.Keys
            Dim TempParts As String() = TempPath.Split("/"c)
            For TempIndex As Integer = 0 To TempParts.Length - 1
                Dim TempParent As String = String.Join("/", TempParts, 0, TempIndex)
                Dim TempItem As String = If(TempIndex < TempParts.Length - 1, "*", "") & TempParts(TempIndex)
                If Not TempListings.ContainsKey(TempParent) Then TempListings.Add(TempParent, New List(Of String))
                If Not TempListings(TempParent).Contains(TempItem) Then TempListings(TempParent).Add(TempItem)
            Next
        Next
        Dim TempEntries = TempListings.Select(Function(TempListing) Tuple.Create(TempListing.Key, 1UI, Encoding.UTF8.GetBytes(String.Join(vbLf, TempListing.Value)))).
            Concat(TempFiles.Select(Function(TempFile) Tuple.Create(TempFile.Key, 0UI, File.ReadAllBytes(TempFile.Value)))).ToList
        Using TempWriter As New BinaryWriter(File.Create(TempArchive))
            TempWriter.Write(Encoding.ASCII.GetBytes("SCS#"))
            TempWriter.Write(1US)
            TempWriter.Write(0US)
            TempWriter.Write(Encoding.ASCII.GetBytes("CITY"))
            TempWriter.Write(CUInt(TempEntries.Count))
            TempWriter.Write(4096UI)
            TempWriter.Seek(4096, SeekOrigin.Begin)
            Dim TempOffset As ULong = 4096UL + 32UL * CULng(TempEntries.Count)
            Dim TempStored As New List(Of Byte())
            For Each TempEntry In TempEntries
                Dim TempBytes As Byte() = GZip(TempEntry.Item3)
                If TempBytes.Length >= TempEntry.Item3.Length Then TempBytes = TempEntry.Item3
                TempWriter.Write(CityHash.CityHash.CityHash64(TempEntry.Item1))
                TempWriter.Write(TempOffset)
                TempWriter.Write(TempEntry.Item2 Or If(TempBytes Is TempEntry.Item3, 0UI, 2UI))
                TempWriter.Write(0UI)
                TempWriter.Write(CUInt(TempEntry.Item3.Length))
                TempWriter.Write(CUInt(TempBytes.Length))
                TempStored.Add(TempBytes)
                TempOffset += CULng(TempBytes.Length)
            Next
            For Each TempBytes As Byte() In TempStored
                TempWriter.Write(TempBytes)
            Next
        End Using
    End Sub

    Private Shared Function GZip(TempBytes As Byte()) As Byte()
        Using TempStream As New MemoryStream
            Using TempZip As New GZipStream(TempStream, CompressionMode.Compress)
                TempZip.Write(TempBytes, 0, TempBytes.Length)
            End Using
            Return TempStream.ToArray
        End Using
    End Function

End Class
