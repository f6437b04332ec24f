''' <summary>
''' Finds pairs of mods that ship the same file. GetConflicts maps each normalized file path from
''' Steam Workshop items, mod zip files and, optionally, the loaded base archives to the list of
''' sources that contain it. Each path shared by several sources is then turned into pairs keyed by
''' the source names. Progress totals are raised before each phase and cancellation is checked per
''' item, so a cancelled run returns a partial or empty list.
''' </summary>
Public Class ClassSCSModConflict
    Public ModA As String = ""
    Public ModB As String = ""

    Public ConflictFiles As New List(Of String)

    Public Shared Function GetConflicts(ByRef TempWorkshopItems As List(Of ClassSteamWorkshopItem), ByRef TempModZips As List(Of ClassZipFile), Optional TempIncludeBaseFiles As Boolean = False) As List(Of ClassSCSModConflict)
        Dim ConflictData As New List(Of ClassSCSModConflict)
        Dim FilesData As New Dictionary(Of String, List(Of String))
        UI.AddToWorkProgressTotal(TempWorkshopItems.Count + TempModZips.Count)
        For Each WorkshopItem As ClassSteamWorkshopItem In TempWorkshopItems
            If UI.WorkCanceled = False Then
                For Each Filename As String In WorkshopItem.Files
                    ' Paths are lowercased and forward slashes become backslashes, so "Def/A.sii"
                    ' and "def\a.sii" count as one file; a trailing backslash marks a folder
                    ' entry, which is skipped.
                    Dim TempFile As String = Filename.ToLower().Replace("/", "\")
                    If TempFile.EndsWith("\") = False Then

                        If FilesData.ContainsKey(TempFile) = False Then FilesData.Add(TempFile, New List(Of String))
                        FilesData(TempFile).Add(WorkshopItem.Path)
                    End If
                Next

                UI.IncreaseWorkProgressValue(1)
            End If

        Next
        For Each TempModZip As ClassZipFile In TempModZips
            For Each TempFilename As String In TempModZip.Files
                If UI.WorkCanceled = False Then
                    Dim TempFile As String = TempFilename.ToLower().Replace("/", "\")
                    ' Zip entries must also contain a backslash, so files at the zip root are
                    ' ignored.
                    If TempFile.Contains("\") AndAlso TempFile.EndsWith("\") = False Then

                        If FilesData.ContainsKey(TempFile) = False Then FilesData.Add(TempFile, New List(Of String))
                        FilesData(TempFile).Add(TempModZip.Filename)
                    End If
                End If
            Next
            UI.IncreaseWorkProgressValue(1)
        Next

        If TempIncludeBaseFiles = True Then
            MyData.SCS.BaseFiles.LoadAllSCSBaseFiles()

            UI.AddToWorkProgressTotal(CInt(MyData.SCS.BaseFiles.BaseFiles.Count))
            For Each TempPair In MyData.SCS.BaseFiles.BaseFiles
                If UI.WorkCanceled = False Then
                    For Each TempEn As String In TempPair.Value.FileNamesOfKnownEntries
                        ' Base-archive entry names are added without the folder filter applied to
                        ' mods.
                        Dim TempFile As String = TempEn.ToLower().Replace("/", "\")
                        If FilesData.ContainsKey(TempFile) = False Then FilesData.Add(TempFile, New List(Of String))
                        FilesData(TempFile).Add(TempPair.Key)

                    Next

                    UI.IncreaseWorkProgressValue(1)
                End If

            Next
        End If

        UI.AddToWorkProgressTotal(FilesData.Count)
        Dim ModsConflicts As New Dictionary(Of String, List(Of String))

        For Each TempPair In FilesData
            If UI.WorkCanceled = False Then
                If TempPair.Value.Count > 1 Then
                    For i = 0 To TempPair.Value.Count - 2
                        ' Only neighbouring sources are paired, in load order of workshop items,
                        ' then zips, then base files, so a file found in A, B and C yields A-B and
                        ' B-C but not A-C. The pair key joins the two names with vbCr, which the
                        ' final loop splits on.
                        Dim TempKey As String = TempPair.Value(i) & vbCr & TempPair.Value(i + 1)
                        If ModsConflicts.ContainsKey(TempKey) = False Then ModsConflicts.Add(TempKey, New List(Of String))

                        ModsConflicts(TempKey).Add(TempPair.Key)

                    Next
                End If
                UI.IncreaseWorkProgressValue(1)
            End If


        Next

        For Each ModConflict In ModsConflicts
            If UI.WorkCanceled = False Then
                Dim TempNewConflictData As New ClassSCSModConflict With {
                    .ModA = ModConflict.Key.Substring(0, ModConflict.Key.IndexOf(vbCr)),
                    .ModB = ModConflict.Key.Substring(ModConflict.Key.IndexOf(vbCr) + 1),
                    .ConflictFiles = ModConflict.Value
                                }
                ConflictData.Add(TempNewConflictData)
            End If

        Next

        Return ConflictData
    End Function
End Class
