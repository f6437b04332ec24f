''' <summary>
''' Wraps the nvcompress and nvdecompress executables under the application's Resources\Tools\NVidia
''' folder to turn an image into DDS, and a DDS back into TGA, PNG or JPG. Each conversion builds a
''' quoted argument string and starts the tool hidden. It then blocks the caller in a loop that
''' pumps Windows messages with Application.DoEvents until the process exits. ConvertDDSToImage
''' works on a copy in the shared temp folder, expects a .tga to appear beside that copy, and then
''' moves it or re-encodes it through TGASharpLib. Missing tools, unknown output extensions and
''' exceptions are reported through UI.ShowError, not thrown, so callers get no error signal back.
''' </summary>
Public Class ClassLibNVidiaTools

    Public ReadOnly Property Path As String
        Get
            ' The result always ends in "\", so tool names can be appended directly.
            Return Application.StartupPath & "\Resources\Tools\NVidia\"

        End Get
    End Property

    ''' <summary>
    ''' TempCompression is passed through unchanged ahead of the two quoted paths, so with the
    ''' default the arguments read  -bc3 "in.tga" "out.dds", and paths with spaces stay single
    ''' arguments.
    ''' </summary>
    Public Sub ConvertTgaToDDS(ByVal TempSourceFilename As String, ByVal TempDDSFile As String, Optional TempCompression As String = "-bc3")
        Try
            Dim FileNvCompress As String = Path & "nvcompress.exe"
            If IO.File.Exists(FileNvCompress) Then

                Dim StartInfo As New ProcessStartInfo With {
                    .FileName = FileNvCompress,
                    .WindowStyle = ProcessWindowStyle.Hidden,
                    .Arguments = " " & TempCompression & " " & ControlChars.Quote & TempSourceFilename & ControlChars.Quote & " " & ControlChars.Quote & TempDDSFile & ControlChars.Quote
                }


                ' Polling with DoEvents keeps the form responsive while the tool runs; the Using
                ' block disposes the Process once it has exited.
                Using MyProcess As Process = Process.Start(StartInfo)

                    Do While MyProcess.HasExited = False
                        Application.DoEvents()
                    Loop
                End Using
            Else
                UI.ShowError("ClassLibNvidiaTools: ConvertTgaToDDS: File not found: " & FileNvCompress)
            End If

        Catch ex As Exception
            UI.ShowError("ClassLibNvidiaTools: ConvertTgaToDDS: Error: " & ex.Message)
        End Try

    End Sub

    Public Sub ConvertDDSToImage(ByVal TempSourceFilename As String, ByVal TempOutputFilename As String)
        Try
            Dim FileNvDecompress As String = Path & "nvdecompress.exe"
            If IO.File.Exists(FileNvDecompress) Then
                ' The source is copied into the temp folder with a "Temp" prefix, so the tool's
                ' output lands there rather than beside the caller's file; C:\x\truck.dds becomes
                ' <temp>Temptruck.dds.
                Dim TempFolder As String = MyCode.Main.TempFolder(True)
                Dim TempCopiedFilename As String = MyLibs.Files.GetFileNoPath(TempSourceFilename)
                ' For a name with no dot, LastIndexOf returns -1 and Substring(0, -1) throws into
                ' the Catch below.
                Dim TempNoExt As String = TempCopiedFilename.Substring(0, TempCopiedFilename.LastIndexOf("."))
                Dim TempOutputNoPath As String = MyLibs.Files.GetFileNoPath(TempOutputFilename)
                TempOutputNoPath = TempOutputNoPath.Substring(0, TempOutputNoPath.LastIndexOf("."))
                ' File.Copy does not overwrite, so a leftover copy with the same name makes this
                ' throw.
                IO.File.Copy(TempSourceFilename, TempFolder & "Temp" & TempCopiedFilename)

                Dim StartInfo As New ProcessStartInfo With {
                    .FileName = FileNvDecompress,
                    .WindowStyle = ProcessWindowStyle.Hidden,
                    .Arguments = ControlChars.Quote & TempFolder & "Temp" & TempCopiedFilename & ControlChars.Quote
                }

                Using MyProcess As Process = Process.Start(StartInfo)

                    Do While MyProcess.HasExited = False
                        Application.DoEvents()
                    Loop
                End Using

                IO.File.Delete(TempFolder & "Temp" & TempCopiedFilename)

                ' Continuing the example, the output expected from the tool is
                ' <temp>Temptruck.tga, the copy's base name with a .tga extension.
                Dim TempDecompressed As String = TempFolder & "Temp" & TempNoExt & ".tga"
                'Process result
                If IO.File.Exists(TempDecompressed) Then
                    Dim TempOutExtension = TempOutputFilename.Substring(TempOutputFilename.LastIndexOf(".") + 1)
                    ' The match is case-sensitive, so an output name ending in .PNG or .Jpg falls
                    ' to Case Else and the decompressed TGA stays in the temp folder.
                    Select Case TempOutExtension
                        Case "tga"
                            ' File.Move fails if TempOutputFilename already exists, and the
                            ' exception is caught and shown below.
                            IO.File.Move(TempDecompressed, TempOutputFilename)
                        Case "png"
                            '=============================================================
                            Dim TempTga As TGASharpLib.TGA = New TGASharpLib.TGA(TempDecompressed)
                            Dim TempBitmap As New Bitmap(TempTga.ToBitmap(True))
                            Dim TempClonedImage As Bitmap = CType(TempBitmap.Clone, Bitmap)
                            TempClonedImage.Save(TempOutputFilename.Replace("\", IO.Path.DirectorySeparatorChar))
                            TempClonedImage.Dispose()
                            TempBitmap.Dispose()
                            TempTga = Nothing
                            IO.File.Delete(TempDecompressed)
                            '=============================================================
                        Case "jpg"
                            '=============================================================
                            Dim TempTga As TGASharpLib.TGA = New TGASharpLib.TGA(TempDecompressed)
                            Dim TempBitmap As New Bitmap(TempTga.ToBitmap(True))
                            Files.SaveAsJpeg(TempBitmap, TempOutputFilename, 100)
                            TempBitmap.Dispose()
                            TempBitmap = Nothing
                            TempTga = Nothing
                            IO.File.Delete(TempDecompressed)
                            '=============================================================
                        Case Else
                            UI.ShowError("ClassLibNvidiaTools: ConvertDDSToImage: Unknown output file extension: " & TempOutputFilename.Substring(TempOutputFilename.LastIndexOf(".") + 1))
                    End Select

                Else
                    UI.ShowError("ClassLibNvidiaTools: ConvertDDSToTga: Conversion error, no output file.")
                End If

            Else
                UI.ShowError("File not found: " & FileNvDecompress)
            End If

        Catch ex As Exception
            UI.ShowError("ClassLibNvidiaTools: ConvertTgaToDDS: Error: " & ex.Message)
        End Try

    End Sub

End Class
