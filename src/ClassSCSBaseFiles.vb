' Keeps one cache of loaded game archives, keyed by full path, and answers lookups across all of
' them. GetSCSBaseFile is the single loading point: every other member either fills the cache
' through it or reads what is already in it. Entry and file-name lookups only see archives loaded
' so far, so LoadAllSCSBaseFiles or LoadAllSCSMapFiles must run first. Long loops check the shared
' UI cancel flag and can return partial results.
Imports System.IO
Public Class ClassSCSBaseFiles

    Private MyBaseFiles As New Dictionary(Of String, ClassSCSBaseFile)
    Public ReadOnly Property BaseFiles() As Dictionary(Of String, ClassSCSBaseFile)
        Get
            Return MyBaseFiles
        End Get
    End Property

    ''' <summary>
    ''' Does nothing when no game folder is known. Otherwise it loads every *.scs in that folder,
    ''' but only when the cache is still empty, so a second call never reloads.
    ''' </summary>
    Public Sub LoadAllSCSBaseFiles()
        If MyData.SCS.GameFolder(ClassSCS.EGame.NotSet, True) = "" Then
            Exit Sub
        End If
        If BaseFiles.Count = 0 Then
            For Each TempFileName In Directory.GetFiles(MyData.SCS.GameFolder(ClassSCS.EGame.NotSet, True), "*.scs")
                ' After cancellation the loop still runs to the end but loads nothing more.
                If Not MyLibs.UI.WorkCanceled Then
                    GetSCSBaseFile(TempFileName)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loads base.scs and the map DLC archives, so GetEntry finds the game's map sectors.
    ''' </summary>
    Public Sub LoadAllSCSMapFiles()
        ' The name is appended straight onto the game folder string. The DLC pass then skips
        ' base.scs so it is not checked twice.
        GetSCSBaseFile(MyData.SCS.GameFolder(ClassSCS.EGame.NotSet, True) & "base.scs")
        GetMapDLCs(True)
    End Sub

    ''' <summary>
    ''' Returns the cached archive, loading it on first request. Returns Nothing if the file is
    ''' missing. The path is the dictionary key with the default case-sensitive comparer, so two
    ''' spellings of one path give two entries.
    ''' </summary>
    Public Function GetSCSBaseFile(ByVal TempFileName As String) As ClassSCSBaseFile
        GetSCSBaseFile = Nothing
        If File.Exists(TempFileName) Then
            If Not MyBaseFiles.ContainsKey(TempFileName) Then
                Dim MyNewBaseFile As New ClassSCSBaseFile(TempFileName)
                ' If work was cancelled while the archive was being built, it is not cached and
                ' the function returns Nothing.
                If Not MyLibs.UI.WorkCanceled Then
                    MyBaseFiles.Add(TempFileName, MyNewBaseFile)
                End If
            End If
            If MyBaseFiles.ContainsKey(TempFileName) Then
                GetSCSBaseFile = MyBaseFiles.Item(TempFileName)
            End If
        End If
    End Function

    ''' <summary>
    ''' Groups matches by archive and leaves out archives with no hits. If cancelled, it returns
    ''' what it found up to and including the current archive.
    ''' </summary>
    Public Function GetAllEntriesWithEntryFileNameThatContainsText(ByVal TempSearchTerm As String) As Dictionary(Of ClassSCSBaseFile, List(Of ClassSCSBaseEntry))
        Dim MyFoundEntriesPerSCSFile As New Dictionary(Of ClassSCSBaseFile, List(Of ClassSCSBaseEntry))
        For Each TempBaseFile In BaseFiles
            MyLibs.UI.SetWorkingPanelText("Analysing: " & MyLibs.Files.GetFileNoPath(TempBaseFile.Value.FileName) & " ...")
            Dim MyFoundEntriesInThisSCSFile As List(Of ClassSCSBaseEntry) = TempBaseFile.Value.FindAllEntriesThatContainsText(TempSearchTerm)
            If MyFoundEntriesInThisSCSFile.Count > 0 Then
                MyFoundEntriesPerSCSFile.Add(TempBaseFile.Value, MyFoundEntriesInThisSCSFile)
            End If
            If MyLibs.UI.WorkCanceled Then
                Exit For
            End If
        Next
        Return MyFoundEntriesPerSCSFile
    End Function

    ''' <summary>
    ''' Returns the match from the first archive in dictionary enumeration order that has the entry.
    ''' Later archives are not asked once a match is found.
    ''' </summary>
    Public Function GetEntry(ByVal TempSCSFile As String) As ClassSCSBaseEntry
        GetEntry = Nothing
        For Each TempBaseFile In BaseFiles
            If GetEntry Is Nothing Then
                GetEntry = TempBaseFile.Value.GetEntry(TempSCSFile)
            End If
        Next
    End Function

    ''' <summary>
    ''' Loads the named archive on demand. The file must exist and load without cancellation, or the
    ''' key lookup below finds nothing.
    ''' </summary>
    Public Function GetEntry(ByVal TempBaseFileName As String, ByVal TempSCSFile As String) As ClassSCSBaseEntry
        If Not MyBaseFiles.ContainsKey(TempBaseFileName) Then
            GetSCSBaseFile(TempBaseFileName)
        End If
        Return MyBaseFiles.Item(TempBaseFileName).GetEntry(TempSCSFile)
    End Function

    Public Function GetEntry(ByVal TempBaseFileName As String, ByVal TempEntryHash As ULong) As ClassSCSBaseEntry
        If Not MyBaseFiles.ContainsKey(TempBaseFileName) Then
            GetSCSBaseFile(TempBaseFileName)
        End If
        Return MyBaseFiles.Item(TempBaseFileName).GetEntry(TempEntryHash)
    End Function

    ''' <summary>
    ''' Every .scs file that is checked is loaded into the cache, not only the map DLCs. The
    ''' progress total counts all files in the folder, .scs or not.
    ''' </summary>
    Public Function GetMapDLCs(Optional ByVal TempExcludeBaseSCS As Boolean = False) As List(Of ClassSCSBaseFile)
        GetMapDLCs = New List(Of ClassSCSBaseFile)
        Dim MySCSFiles As List(Of String) = Directory.GetFiles(MyData.SCS.GameFolder(ClassSCS.EGame.NotSet, True)).ToList
        MyLibs.UI.AddToWorkProgressTotal(MySCSFiles.Count)
        For Each TempSCSFile In MySCSFiles
            ' Case-sensitive suffix test, while the base.scs test below lowercases the name first.
            If TempSCSFile.EndsWith(".scs") Then
                Dim MyOkayToCheckIsMapDLC As Boolean = True
                If TempExcludeBaseSCS And MyLibs.Files.GetFileNoPath(TempSCSFile).ToLower = "base.scs" Then
                    MyOkayToCheckIsMapDLC = False
                End If
                If MyOkayToCheckIsMapDLC Then
                    ' Goes through the MyData.SCS.BaseFiles instance. Its later calls hit that
                    ' instance's cache.
                    If MyData.SCS.BaseFiles.GetSCSBaseFile(TempSCSFile) IsNot Nothing AndAlso MyData.SCS.BaseFiles.GetSCSBaseFile(TempSCSFile).IsMapDLC Then
                        GetMapDLCs.Add(MyData.SCS.BaseFiles.GetSCSBaseFile(TempSCSFile))
                    End If
                End If
            End If
            MyLibs.UI.IncreaseWorkProgressValue(1)
            If MyLibs.UI.WorkCanceled Then
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Union of one folder's file names across all loaded archives, with duplicates dropped through
    ''' a linear Contains and the result sorted at the end.
    ''' </summary>
    Public Function GetFileNamesInFolder(ByVal TempFolder As String) As List(Of String)
        GetFileNamesInFolder = New List(Of String)
        For Each TempBaseFile In BaseFiles
            Dim MyFiles As List(Of String) = TempBaseFile.Value.GetFileNamesInFolder(TempFolder, False)
            For Each TempFile In MyFiles
                If Not GetFileNamesInFolder.Contains(TempFile) Then
                    GetFileNamesInFolder.Add(TempFile)
                End If
            Next
        Next
        GetFileNamesInFolder = MyLibs.General.GetSortedListOfString(GetFileNamesInFolder)
    End Function

End Class
