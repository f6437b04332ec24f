' Builds .tobj files for a list of textures. For each source it takes the file of the same name
' from TempTobjBasePath, combines it with the given header bytes through
' MyLibs.SCS.GetTobjFileWithHeader, and writes the result to the path from GetDestinationFile.
' Unlike the converters, CreateTobjFiles adds its own count to the progress total.
Imports System.IO

Public Class ClassTextureManagerToolTobjCreatorPrg
    'The menu button
    Private MenuButton As New MyControlMenuButton("Texture Manager &Menu", Nothing) With {.Dock = DockStyle.Right}

    'Return to the Texture Manager menu
    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToTextureManagerMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ShowControl(New MyControlToolTextureManagerTobjCreator, MenuButton)
    End Sub

    ''' <summary>
    ''' This keeps the source path up to its last "." and adds ".tobj". A destination folder is
    ''' joined without a separator.
    ''' </summary>
    Public Function GetDestinationFile(TempSourceFilename As String, TempUseOriginalFolder As Boolean, Optional TempDestinationFolder As String = "") As String
        Dim TempNewFile As String = ""
        If TempUseOriginalFolder Then
            TempNewFile = TempSourceFilename.Substring(0, TempSourceFilename.LastIndexOf(".")) & ".tobj"
        Else
            Dim TempNewFilename As String = TempSourceFilename
            TempNewFilename = TempNewFilename.Substring(0, TempNewFilename.LastIndexOf("."))
            TempNewFilename = MyLibs.Files.GetFileNoPath(TempNewFilename)
            TempNewFile = TempDestinationFolder & TempNewFilename & ".tobj"
        End If
        Return TempNewFile
    End Function

    Public Sub CreateTobjFiles(TempSourceFiles As List(Of String), TempTobjBasePath As String, TempTobjHeader As Byte(), TempReplaceExistingFiles As Boolean, TempUseOriginalFolder As Boolean, Optional TempDestinationFolder As String = "")
        ' The total grows by every file, but progress advances only for written files, so kept
        ' files leave the bar short of its total.
        MyLibs.UI.AddToWorkProgressTotal(TempSourceFiles.Count)
        For Each TempSourceFile In TempSourceFiles
            Dim TempNewFile As String = GetDestinationFile(TempSourceFile, TempUseOriginalFolder, TempDestinationFolder)
            If File.Exists(TempNewFile) And TempReplaceExistingFiles Then File.Delete(TempNewFile)
            If Not File.Exists(TempNewFile) Then
                ' The source's full file name, extension included, is appended directly, so
                ' TempTobjBasePath must end with a separator.
                Dim TempOriginalTobjFile As String = TempTobjBasePath & MyLibs.Files.GetFileNoPath(TempSourceFile)
                Dim TempNewTobjWithHeader As Byte() = MyLibs.SCS.GetTobjFileWithHeader(TempOriginalTobjFile, TempTobjHeader)
                File.WriteAllBytes(TempNewFile, TempNewTobjWithHeader)

                MyLibs.UI.IncreaseWorkProgressValue(1)
            End If
        Next
    End Sub
End Class
