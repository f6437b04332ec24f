''' <summary>
''' Runs an external command-line converter from the application's Resources\Tools folder.
''' ConvertFolder runs it on a whole folder, reading percentage lines from its standard output to
''' drive the progress bar and cancelling when free disk space runs low. ConvertFile and
''' GetFileLinesPimPit copy a model's .pmd/.pmg pair into the profile folder returned by
''' MyCode.Main(True) and run the tool there. ConvertFile then moves the resulting .pim/.pit files
''' to an output folder, while GetFileLinesPimPit reads those files and deletes them. Each method
''' waits for the process in a loop that calls Application.DoEvents, so window messages keep being
''' processed while the tool runs.
''' </summary>
Public Class ClassLibConverterPix
    'PATHS
    Public ReadOnly Property Path() As String
        Get
            ' Ends with a backslash so FileExe can be appended directly.
            Return Application.StartupPath & "\Resources\Tools\Converter Pix\"
        End Get
    End Property
    Public ReadOnly Property FileExe() As String
        Get
            Return "converter_pix.exe"
        End Get
    End Property

    'METHODS
    Public Sub ConvertFolder(TempFolder As String)
        ' The trailing backslash is removed so that appending "_exp" names a sibling folder, e.g.
        ' "C:\mods\base\" gives "C:\mods\base_exp"; that folder is deleted beforehand when it
        ' holds any file or subfolder.
        Dim FolderConverterPix As String = TempFolder
        If FolderConverterPix.EndsWith("\") Then
            FolderConverterPix = FolderConverterPix.Substring(0, FolderConverterPix.Length - 1)
        End If
        If IO.Directory.Exists(FolderConverterPix & "_exp") Then
            If IO.Directory.GetFiles(FolderConverterPix & "_exp").Count > 0 Or
               IO.Directory.GetDirectories(FolderConverterPix & "_exp").Count > 0 Then
                Files.DeleteDirectoryAndItsContents(FolderConverterPix & "_exp", True)
            End If
        End If
        Dim CommandLine As String = Path & FileExe
        ' The folder is quoted so a path with spaces reaches the tool as one argument.
        Dim Parameters As String = Chr(34) & FolderConverterPix & Chr(34)
        ' Output redirection requires UseShellExecute False; standard output is redirected so its
        ' progress lines can be parsed.
        Dim p As Process = Process.Start(New ProcessStartInfo With {.FileName = CommandLine, .WindowStyle = ProcessWindowStyle.Hidden, .Arguments = Parameters,
                                         .RedirectStandardOutput = True, .RedirectStandardError = True, .UseShellExecute = False, .CreateNoWindow = True})
        ' The error stream is drained asynchronously so the tool cannot block on a full error
        ' pipe; no handler is attached, so those lines are discarded.
        p.BeginErrorReadLine()
        Dim s As IO.StreamReader = p.StandardOutput
        While Not p.HasExited
            ' ReadLine blocks until the tool writes a line or closes the stream.
            Dim OutputLine As String = p.StandardOutput.ReadLine
            ' Only lines starting with "[" and containing "%" count as progress: the text after
            ' the first "=" is cut at "%", so "... = 42.5%" gives "42.5", and CInt(Val) gives 42
            ' (banker's rounding). If there is no "=", IndexOf returns -1 and the whole line is
            ' kept.
            If OutputLine IsNot Nothing AndAlso (OutputLine.StartsWith("[") And OutputLine.Contains("%")) Then
                OutputLine = OutputLine.Substring(OutputLine.IndexOf("=") + 1).Trim
                OutputLine = OutputLine.Substring(0, OutputLine.IndexOf("%"))
                UI.SetWorkProgressValue(CInt(Val(OutputLine)))
                UI.SetWorkingPanelText("Drive free space: " & Files.GetBytesValueDescription(Files.GetDriveFreeSpace(TempFolder.Substring(0, 1))))
                ' The drive is taken from the first character of TempFolder, so a drive-letter
                ' path is assumed; 104857600 bytes is 100 MiB. CancelWork sets WorkCanceled, which
                ' kills the process further down the same pass.
                If Files.GetDriveFreeSpace(TempFolder.Substring(0, 1)) < 104857600 Then
                    UI.CancelWork()
                    UI.ShowError("Low disk space, cancelling conversion.")
                End If
            End If
            Application.DoEvents()
            ' After Kill, HasExited becomes true and the loop ends.
            If UI.WorkCanceled Then p.Kill()
        End While
        p.Dispose()
    End Sub
    Public Sub ConvertFile(TempFilename As String, TempOutputPath As String)
        Try
            Dim CommandLine As String = Path & FileExe
            ' The profile folder is used with a trailing backslash, since file names are appended
            ' to it directly.
            Dim FolderMyProfile As String = MyCode.Main(True)
            ' The extension is cut at the last dot, e.g. "C:\m\truck.pmd" gives "C:\m\truck"; a
            ' name with no dot makes Substring throw, and the Catch below reports it.
            Dim BaseFilename As String = TempFilename.Substring(0, TempFilename.LastIndexOf("."))
            Dim BaseFilenameNoPath As String = MyLibs.Files.GetFileNoPath(BaseFilename)
            ' Both .pmd and .pmg must exist; if either is missing the method returns without any
            ' message.
            If System.IO.File.Exists(BaseFilename & ".pmg") And System.IO.File.Exists(BaseFilename & ".pmd") Then
                IO.File.Copy(BaseFilename & ".pmd", FolderMyProfile & BaseFilenameNoPath & ".pmd", True)
                IO.File.Copy(BaseFilename & ".pmg", FolderMyProfile & BaseFilenameNoPath & ".pmg", True)
                If System.IO.File.Exists(CommandLine) Then
                    ' Older outputs are sent to the recycle bin because File.Move throws when the
                    ' destination already exists.
                    If System.IO.File.Exists(TempOutputPath & BaseFilenameNoPath & ".pim") Then
                        Files.SendFileToRecycleBin(TempOutputPath & BaseFilenameNoPath & ".pim")
                    End If
                    If System.IO.File.Exists(TempOutputPath & BaseFilenameNoPath & ".pit") Then
                        Files.SendFileToRecycleBin(TempOutputPath & BaseFilenameNoPath & ".pit")
                    End If
                    ' Both -b and -e receive the profile folder without its trailing backslash,
                    ' and -m receives "/" plus the base name, e.g. "/truck".
                    Dim Parameters As String = "-b """ & FolderMyProfile.TrimEnd("\"c) & """ -e """ & FolderMyProfile.TrimEnd("\"c) & """ -m /" & BaseFilenameNoPath
                    Dim p As Process = Process.Start(New ProcessStartInfo With {.FileName = CommandLine, .WindowStyle = ProcessWindowStyle.Hidden, .Arguments = Parameters})
                    While Not p.HasExited
                        Application.DoEvents()
                    End While
                    p.Dispose()
                    ' Only outputs the tool actually produced are moved; progress still rises by
                    ' one when neither exists.
                    If IO.File.Exists(FolderMyProfile & BaseFilenameNoPath & ".pim") Then
                        IO.File.Move(FolderMyProfile & BaseFilenameNoPath & ".pim", TempOutputPath & BaseFilenameNoPath & ".pim")
                    End If
                    If IO.File.Exists(FolderMyProfile & BaseFilenameNoPath & ".pit") Then
                        IO.File.Move(FolderMyProfile & BaseFilenameNoPath & ".pit", TempOutputPath & BaseFilenameNoPath & ".pit")
                    End If
                    UI.IncreaseWorkProgressValue(1)
                Else
                    UI.ShowError("ClassLibConverterPix: ConvertFile: File not found: " & CommandLine)
                End If
            End If
        Catch ex As Exception
            ' Errors are shown and swallowed, so the caller continues with the next file.
            UI.ShowError("ClassLibConverterPix: ConvertFile: Error: " & ex.Message)
        End Try
    End Sub
    Public Function GetFileLinesPimPit(TempFilename As String) As Dictionary(Of String, List(Of String))
        ' Created before the Try so the caller always gets a dictionary, holding "PIM" and/or
        ' "PIT" line lists, or empty on failure.
        Dim TempDictionary As New Dictionary(Of String, List(Of String))
        Try
            General.SetWaitCursor()
            Dim CommandLine As String = Path & FileExe
            Dim FolderMyProfile As String = MyCode.Main(True)
            Dim BaseFilename As String = TempFilename.Substring(0, TempFilename.LastIndexOf("."))
            Dim BaseFilenameNoPath As String = MyLibs.Files.GetFileNoPath(BaseFilename)
            If System.IO.File.Exists(BaseFilename & ".pmg") And System.IO.File.Exists(BaseFilename & ".pmd") Then
                IO.File.Copy(BaseFilename & ".pmd", FolderMyProfile & BaseFilenameNoPath & ".pmd", True)
                IO.File.Copy(BaseFilename & ".pmg", FolderMyProfile & BaseFilenameNoPath & ".pmg", True)
                If System.IO.File.Exists(CommandLine) Then
                    Dim DestFilename As String = FolderMyProfile & BaseFilenameNoPath & ".pmg"
                    DestFilename.Replace("\", "/")
                    Dim Parameters As String = "-b """ & FolderMyProfile.TrimEnd("\"c) & """ -e """ & FolderMyProfile.TrimEnd("\"c) & """ -m /" & BaseFilenameNoPath
                    Dim p As Process = Process.Start(New ProcessStartInfo With {.FileName = CommandLine, .WindowStyle = ProcessWindowStyle.Hidden, .Arguments = Parameters})
                    While Not p.HasExited
                        Application.DoEvents()
                    End While
                    p.Dispose()
                    If System.IO.File.Exists(FolderMyProfile & BaseFilenameNoPath & ".pim") Then
                        ' The output is deleted after reading, so only the copied .pmd/.pmg remain
                        ' in the profile folder.
                        TempDictionary.Add("PIM", IO.File.ReadAllLines(FolderMyProfile & BaseFilenameNoPath & ".pim").ToList)
                        IO.File.Delete(FolderMyProfile & BaseFilenameNoPath & ".pim")
                    Else
                        UI.ShowError("File not found: " & FolderMyProfile & BaseFilenameNoPath & ".pim")
                    End If
                    If System.IO.File.Exists(FolderMyProfile & BaseFilenameNoPath & ".pit") Then
                        TempDictionary.Add("PIT", IO.File.ReadAllLines(FolderMyProfile & BaseFilenameNoPath & ".pit").ToList)
                        IO.File.Delete(FolderMyProfile & BaseFilenameNoPath & ".pit")
                    Else
                        UI.ShowError("File not found: " & FolderMyProfile & BaseFilenameNoPath & ".pit")
                    End If
                Else
                    UI.ShowError("File not found: " & CommandLine)
                End If
            Else
                UI.ShowError("One of these files is missing: " & vbCrLf & BaseFilename & ".pmd" & vbCrLf & vbCrLf & BaseFilename & ".pmg")
            End If
            ' The cursor is restored on both the success path and the error path.
            General.SetDefaultCursor()
        Catch ex As Exception
            General.SetDefaultCursor()
            UI.ShowError("ClassLibConverterPix: GetFileLinesPimPit: Error: " & ex.Message)
        End Try
        Return TempDictionary
    End Function

End Class
