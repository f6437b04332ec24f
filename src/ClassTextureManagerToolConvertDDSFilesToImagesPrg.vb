' Converts DDS textures into tga, png or jpg images and opens the matching screen, whose button
' leads back to the Texture Manager menu. Start hooks the button's click handler before showing
' the control, and the handler unhooks itself when clicked. ConvertFilesToImages asks
' GetDestinationFile for each output path and advances the shared work progress once per source
' file.
Imports System.IO

Public Class ClassTextureManagerToolConvertDDSFilesToImagesPrg
    'The menu button
    Private MenuButton As New MyControlMenuButton("Texture Manager &Menu", Nothing) With {.Dock = DockStyle.Right}

    'Return to the Texture Manager menu
    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToTextureManagerMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ShowControl(New MyControlToolTextureManagerConvertDDSToImageFile, MenuButton)
    End Sub

    ''' <summary>
    ''' The output path is the source path with the text after its last "." replaced by the given
    ''' extension, so "C:\tex\road.dds" with "png" gives "C:\tex\road.png". Otherwise the name comes
    ''' from MyLibs.Files.GetFileNoPath and is joined to TempDestinationFolder by plain
    ''' concatenation, so the folder must end with a separator. A name without "." makes LastIndexOf
    ''' return -1, and Substring then throws.
    ''' </summary>
    Public Function GetDestinationFile(TempSourceFilename As String, TempUseOriginalFolder As Boolean, TempFileExtension As String, Optional TempDestinationFolder As String = "") As String
        Dim TempNewFile As String = ""
        If TempUseOriginalFolder Then
            TempNewFile = TempSourceFilename.Substring(0, TempSourceFilename.LastIndexOf(".")) & "." & TempFileExtension
        Else
            Dim TempNewFilename As String = TempSourceFilename
            TempNewFilename = TempNewFilename.Substring(0, TempNewFilename.LastIndexOf("."))
            TempNewFilename = MyLibs.Files.GetFileNoPath(TempNewFilename)
            TempNewFile = TempDestinationFolder & TempNewFilename & "." & TempFileExtension
        End If
        Return TempNewFile
    End Function

    Public Sub ConvertFilesToImages(TempSourceFiles As List(Of String), TempReplaceExistingFiles As Boolean, TempUseOriginalFolder As Boolean, TempOutputFileExtension As String, Optional TempDestinationFolder As String = "")
        Dim TempWrongFileExtension As Boolean = False
        For Each TempSourceFile In TempSourceFiles
            Dim TempNewFile As String = GetDestinationFile(TempSourceFile, TempUseOriginalFolder, TempOutputFileExtension, TempDestinationFolder)
            ' Replacing works by deleting first. Without it, an existing output is left alone and
            ' the file is skipped.
            If File.Exists(TempNewFile) And TempReplaceExistingFiles Then File.Delete(TempNewFile)
            If Not File.Exists(TempNewFile) Then
                Select Case TempOutputFileExtension.ToLower
                    Case "tga", "png", "jpg"
                        MyLibs.Graphics.NVidiaTools.ConvertDDSToImage(TempSourceFile, TempNewFile)
                    Case Else
                        ' The extension is the same for every file, so the error is shown only
                        ' once per call, and every file is then skipped.
                        If Not TempWrongFileExtension Then
                            MyLibs.UI.ShowError("ClassTextureManagerToolConvertDDSFilesToImagesPrg: ConvertFilesToImages: Unknown file extension: " & TempOutputFileExtension)
                            TempWrongFileExtension = True
                        End If
                End Select
            End If
            ' This runs for skipped files too, and the method never adds to the progress total, so
            ' the caller must add the list count itself.
            MyLibs.UI.IncreaseWorkProgressValue(1)
        Next
    End Sub
End Class
