Imports System.IO

Public Class MyControlToolMapEditorHelper

    Private Sub UpdateInterface()

        ' "base\map\" is appended straight onto GameFolder, so GameFolder must already end with a
        ' backslash; the same holds for every path built below.
        Dim MapDir As String = MyData.SCS.GameFolder() & "base\map\" & MyData.SCS.MapEditFolder()
        If Directory.Exists(MapDir) = True Then
            BCreateQuickMod.Enabled = True
            BCreateFinalMapMod.Enabled = True
        Else
            BCreateQuickMod.Enabled = False
            BCreateFinalMapMod.Enabled = False
        End If

    End Sub

    Private Sub MyControlToolMapEditorHelper_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        UpdateInterface()

    End Sub

    Private Sub BExtractMapFiles_Click(sender As Object, e As EventArgs) Handles BExtractMapFiles.Click

        ' With no game folder set, nothing is extracted and only the button state is refreshed at
        ' the end.
        If MyData.SCS.GameFolder <> "" Then

            MyLibs.UI.StartWorkingPanel(1)

            ' A missing base.scs is reported but does not stop the run; the DLC lookup and
            ' extraction still go ahead.
            If File.Exists(MyData.SCS.GameFolder & "base.scs") Then
                MyData.SCS.BaseFiles.GetSCSBaseFile(MyData.SCS.GameFolder & "base.scs")
                MyLibs.UI.IncreaseWorkProgressValue(1)
            Else
                MyLibs.UI.ShowError("ClassLibSCS.GetMapDLCs: The file base.scs could not be found in" & vbCrLf & MyData.SCS.GameFolder)
            End If

            MyData.SCS.BaseFiles.GetMapDLCs()

            Dim DLCModBaseFiles As Dictionary(Of ClassSCSBaseFile, List(Of ClassSCSBaseEntry)) = MyData.SCS.BaseFiles.GetAllEntriesWithEntryFileNameThatContainsText("map/" & MyData.SCS.MapEditFolder)

            If MyLibs.UI.WorkCanceled = False Then
                MyLibs.UI.SetWorkingPanelText("Extracting map files...")

                If MyData.SCS.MapEditPath <> "" Then

                    Dim Continum As Boolean = True
                    If Directory.Exists(MyData.SCS.MapEditPath) = False Then

                        Directory.CreateDirectory(MyData.SCS.MapEditPath)

                    Else
                        ' Answering No sets Continum to False, so nothing is extracted and the
                        ' existing folder is left untouched.
                        If MsgBox("Directory " & MyData.SCS.MapEditPath & " already exists, delete all of it's contents?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                            MyLibs.Files.DeleteDirectoryAndItsContents(MyData.SCS.MapEditPath)

                        Else
                            Continum = False
                        End If
                    End If


                    If Continum = True Then


                        If MyData.SCS.BaseFiles.GetSCSBaseFile(MyData.SCS.GameFolder & "base.scs") IsNot Nothing Then
                            Dim MapSCSMapDataBaseFileEntry As ClassSCSBaseEntry = MyData.SCS.BaseFiles.GetSCSBaseFile(MyData.SCS.GameFolder & "base.scs").GetEntry("map/" & MyData.SCS.MapDataBaseFileName())
                            If MapSCSMapDataBaseFileEntry IsNot Nothing Then
                                ' Entry names use forward slashes and are turned into a path under
                                ' base\, e.g. entry "map/a/b.dat" becomes
                                ' "<game>base\map\a\b.dat".
                                Dim OriginalFile As String = MyData.SCS.GameFolder & "base\" & MapSCSMapDataBaseFileEntry.EntryFileName.Replace("/", "\")
                                ' Entry names containing ".." could resolve outside base\; those
                                ' entries are reported instead of written.
                                If IsInsideFolder(MyData.SCS.GameFolder & "base\", OriginalFile) Then
                                    Dim ExtractedFileDir As String = MyLibs.Files.GetFilePath(OriginalFile)
                                    If Directory.Exists(ExtractedFileDir) = False Then Directory.CreateDirectory(ExtractedFileDir)
                                    MapSCSMapDataBaseFileEntry.SaveExtractedDataAs(OriginalFile)
                                Else
                                    MyLibs.UI.ShowError("Base file: " & MapSCSMapDataBaseFileEntry.BaseFileName & vbCrLf & "Entry: " & MapSCSMapDataBaseFileEntry.EntryFileName & vbCrLf & "points outside of the base folder and was not extracted.")
                                End If
                            Else
                                MsgBox("Could not get file map/" & MyData.SCS.MapDataBaseFileName() & vbCrLf & "in base file " & MyData.SCS.GameFolder & "base.scs")
                            End If
                        End If

                        For Each ModBaseFile In DLCModBaseFiles
                            For Each DLCEntryToExtract In ModBaseFile.Value

                                Dim OriginalFile As String = MyData.SCS.GameFolder & "base\" & DLCEntryToExtract.EntryFileName.Replace("/", "\")

                                If IsInsideFolder(MyData.SCS.GameFolder & "base\", OriginalFile) = False Then
                                    MyLibs.UI.ShowError("Base file: " & DLCEntryToExtract.BaseFileName & vbCrLf & "Entry: " & DLCEntryToExtract.EntryFileName & vbCrLf & "points outside of the base folder and was not extracted.")
                                    Continue For
                                End If

                                Dim ExtractedFileDir As String = MyLibs.Files.GetFilePath(OriginalFile)
                                If Directory.Exists(ExtractedFileDir) = False Then Directory.CreateDirectory(ExtractedFileDir)

                                ' Entries that give no data are reported one by one, and the loop
                                ' moves on to the next entry.
                                If DLCEntryToExtract.GetExtractedData.Count > 0 Then

                                    DLCEntryToExtract.SaveExtractedDataAs(OriginalFile)

                                Else
                                    MyLibs.UI.ShowError("Base file: " & DLCEntryToExtract.BaseFileName & vbCrLf & "Entry: " & DLCEntryToExtract.EntryFileName & vbCrLf & "data could Not be extracted.")
                                End If

                            Next 'end of each Mod Entry
                        Next 'end of each mod Base File name
                        MyLibs.UI.EndWorkingPanel()
                        MsgBox("Map files for the map editor have been extracted.")

                    Else

                        MyLibs.UI.EndWorkingPanel()
                        MsgBox("Canceled.")

                    End If

                Else

                    MyLibs.UI.EndWorkingPanel()
                    MsgBox("Could not get the map editor path.")

                End If

            End If

            ' Runs on every path once a game folder is set, including after the success and cancel
            ' branches above.
            MyLibs.UI.EndWorkingPanel()
            If MyLibs.UI.WorkCanceled = True Then MsgBox("Canceled.")

        End If

        UpdateInterface()

    End Sub

    Private Sub BCreateQuickMod_Click(sender As Object, e As EventArgs) Handles BCreateQuickMod.Click

        MyLibs.UI.StartWorkingPanel()

        Dim NewMod As New ClassModInfo
        With NewMod
            .Category = ClassModInfo.ECategories.Maps
            .Name = "BEM Quick Map Mod"
        End With

        Try
            ' The temp folder mirrors the base layout, so base.BEM.tmp\ acts as the mod root with
            ' map\ inside it.
            Dim TmpModFolder As String = MyData.SCS.GameFolder & "base.BEM.tmp\map\"
            ' A temp folder left over from an earlier run is removed first, because Directory.Move
            ' throws if its destination already exists.
            If Directory.Exists(MyData.SCS.GameFolder & "base.BEM.tmp\") Then
                MyLibs.Files.DeleteDirectoryAndItsContents(MyData.SCS.GameFolder & "base.BEM.tmp\")
            End If

            Directory.CreateDirectory(TmpModFolder)

            ' EnumerateFiles without a search option lists only files directly in base\map\, not
            ' subfolders, and the list is taken before the edit folder is moved.
            Dim FilesToMove As List(Of String) = Directory.EnumerateFiles(MyData.SCS.GameFolder & "base\map\").ToList
            Directory.Move(MyData.SCS.GameFolder & "base\map\" & MyData.SCS.MapEditFolder, TmpModFolder & MyData.SCS.MapEditFolder)
            For Each FileName As String In FilesToMove
                ' Only the name after the last backslash is kept, e.g. "<game>base\map\x.mbd" is
                ' copied to TmpModFolder & "x.mbd".
                File.Copy(FileName, TmpModFolder & FileName.Substring(FileName.LastIndexOf("\") + 1))
            Next

            NewMod.SendModToGame(MyData.SCS.GameFolder & "base.BEM.tmp\", MyData.SCS.CurrentGame)
            Directory.Move(TmpModFolder & MyData.SCS.MapEditFolder, MyData.SCS.GameFolder & "base\map\" & MyData.SCS.MapEditFolder)
            MyLibs.Files.DeleteDirectoryAndItsContents(MyData.SCS.GameFolder & "base.BEM.tmp")

            MyLibs.UI.EndWorkingPanel()
            MsgBox("Mod is ready for map editing.")

        Catch ex As Exception

            ' Puts the edit folder back in base\map\ if it was left in the temp folder.
            Try
                ' The folder is moved back only if it is still in the temp folder and nothing has
                ' taken its place, so an existing folder is never overwritten.
                If Directory.Exists(MyData.SCS.GameFolder & "base.BEM.tmp\map\" & MyData.SCS.MapEditFolder) AndAlso Not Directory.Exists(MyData.SCS.GameFolder & "base\map\" & MyData.SCS.MapEditFolder) Then
                    Directory.Move(MyData.SCS.GameFolder & "base.BEM.tmp\map\" & MyData.SCS.MapEditFolder, MyData.SCS.GameFolder & "base\map\" & MyData.SCS.MapEditFolder)
                End If
            Catch exRestore As Exception
                MyLibs.UI.ShowError("MyControlToolMapEditorHelper.BCreateQuickMod_Click: Error: " & exRestore.Message)
            End Try

            MyLibs.UI.EndWorkingPanel()
            MyLibs.UI.ShowError("MyControlToolMapEditorHelper.BCreateQuickMod_Click: Error: " & ex.Message)

        End Try

    End Sub

    Private Sub BCreateFinalMapMod_Click(sender As Object, e As EventArgs) Handles BCreateFinalMapMod.Click

        ' Final packing is handed off entirely to the Packer object.
        MyCode.Main.ToolsForModders.MapEditorHelper.Packer.Start()

    End Sub

    ''' <summary>
    ''' Both paths go through GetFullPath so that ".." segments are resolved before comparing. A
    ''' separator is appended so that "C:\g\base" cannot match "C:\g\base2\f". The comparison
    ''' ignores case. For example, base "C:\g\base\" and file "C:\g\base\..\x" resolve to "C:\g\x",
    ''' which gives False.
    ''' </summary>
    Private Function IsInsideFolder(BaseFolder As String, FilePath As String) As Boolean

        Dim FullBase As String = Path.GetFullPath(BaseFolder)
        If Not FullBase.EndsWith(Path.DirectorySeparatorChar.ToString()) Then FullBase &= Path.DirectorySeparatorChar
        Return Path.GetFullPath(FilePath).StartsWith(FullBase, StringComparison.OrdinalIgnoreCase)

    End Function

End Class
