' Converts jpg, bmp, png and tga images into DDS files, passing the "-bc3" option to the NVidia
' tools. Jpg, bmp and png files are first written as an intermediate TempImage.tga under
' MyData.Path, and tga sources are converted directly. GetDestinationDDSFile builds each output
' path, and the work progress advances once per source file.
Imports System.IO

Public Class ClassTextureManagerToolConvertImageFilesToDDSPrg
    'The menu button
    Private MenuButton As New MyControlMenuButton("Texture Manager &Menu", Nothing) With {.Dock = DockStyle.Right}

    'Return to the Texture Manager menu
    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToTextureManagerMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ShowControl(New MyControlToolTextureManagerConvertImageToDDS, MenuButton)
    End Sub

    ''' <summary>
    ''' Every file reuses the same fixed temporary tga path, so two runs of this method at the same
    ''' time would overwrite each other's intermediate file.
    ''' </summary>
    Public Sub ConvertFilesToDDS(TempSourceFiles As List(Of String), TempReplaceExistingFiles As Boolean, TempUseOriginalFolder As Boolean, Optional TempDestinationFolder As String = "")
        Dim TempWrongFileExtension As Boolean = False
        For Each TempSourceFile In TempSourceFiles
            Dim TempNewFile As String = GetDestinationDDSFile(TempSourceFile, TempUseOriginalFolder, TempDestinationFolder)
            If File.Exists(TempNewFile) And TempReplaceExistingFiles Then File.Delete(TempNewFile)
            If Not File.Exists(TempNewFile) Then
                ' This is the text after the last ".", compared in lowercase, so "PNG" is
                ' handled like "png".
                Select Case TempSourceFile.Substring(TempSourceFile.LastIndexOf(".") + 1).ToLowerInvariant()
                    Case "jpg", "bmp", "png"
                        Dim TempImage As New Bitmap(TempSourceFile)
                        MyLibs.Files.SaveImageAsTga(TempImage, MyData.Path & "TempImage.tga")
                        ' Disposing the Bitmap before converting releases its hold on the source
                        ' file.
                        TempImage.Dispose()
                        MyLibs.Graphics.NVidiaTools.ConvertTgaToDDS(MyData.Path & "TempImage.tga", TempNewFile, "-bc3")
                        ' The intermediate tga is removed after each file so the next file starts
                        ' clean.
                        File.Delete(MyData.Path & "TempImage.tga")
                    Case "tga"
                        MyLibs.Graphics.NVidiaTools.ConvertTgaToDDS(TempSourceFile, TempNewFile, "-bc3")
                        ' Here no temporary file was made; File.Delete does nothing when the file
                        ' is missing, so this line does no harm.
                        File.Delete(MyData.Path & "TempImage.tga")
                    Case Else
                        ' The unknown-extension error appears only once per call, even though
                        ' every later file with a bad extension is also skipped.
                        If Not TempWrongFileExtension Then
                            MyLibs.UI.ShowError("ClassTextureManagerToolConvertImageFilesToDDSPrg: ConvertFilesToDDS: Unknown file extension: " & TempSourceFile.Substring(TempSourceFile.LastIndexOf(".") + 1))
                            TempWrongFileExtension = True
                        End If
                End Select
            End If
            ' Skipped and unknown files also count here, so the progress total the caller set
            ' should equal the list size.
            MyLibs.UI.IncreaseWorkProgressValue(1)
        Next
    End Sub

    ''' <summary>
    ''' This keeps everything before the last "." and adds ".dds", so "C:\tex\road.png" becomes
    ''' "C:\tex\road.dds". A destination folder is concatenated as given, so it needs a trailing
    ''' separator.
    ''' </summary>
    Public Function GetDestinationDDSFile(TempSourceFilename As String, TempUseOriginalFolder As Boolean, Optional TempDestinationFolder As String = "") As String
        Dim TempNewFile As String = ""
        If TempUseOriginalFolder Then
            TempNewFile = TempSourceFilename.Substring(0, TempSourceFilename.LastIndexOf(".")) & ".dds"
        Else
            Dim TempNewFilename As String = TempSourceFilename
            TempNewFilename = TempNewFilename.Substring(0, TempNewFilename.LastIndexOf("."))
            TempNewFilename = MyLibs.Files.GetFileNoPath(TempNewFilename)
            TempNewFile = TempDestinationFolder & TempNewFilename & ".dds"
        End If
        Return TempNewFile
    End Function
End Class
