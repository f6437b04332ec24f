''' <summary>
''' Runs scs_extractor once per archive into a shared output folder, keeping the UI alive and
''' watching disk space while each run lasts. Each run is polled in a DoEvents loop that refreshes
''' the working panel roughly every five seconds with the output file count and free space. The loop
''' cancels the whole job when free space drops below a threshold, and kills the tool once
''' UI.WorkCanceled is set. Progress advances by one per archive, including archives skipped because
''' the tool is missing.
''' </summary>
Public Class ClassLibSCSExtractor

    Public ReadOnly Property Path As String
        Get
            Return Application.StartupPath & "\Resources\Tools\SCS\"
        End Get
    End Property

    Public ReadOnly Property FileExe As String
        Get
            Return "scs_extractor.exe"
        End Get
    End Property

    Public Sub ExtractSCSFiles(TempFiles As List(Of String), TempBasePath As String)

        Try

            ' Dropping the trailing "\" keeps the closing quote from following a backslash, which
            ' standard Windows argument parsing reads as an escaped quote.
            If TempBasePath.EndsWith("\") Then TempBasePath = TempBasePath.Substring(0, TempBasePath.Length - 1)


            ' These counters live outside the file loop, so the five-second cadence carries over
            ' from one archive to the next.
            Dim TempCurrentCount As Integer = 0
            Dim TempCurrentSec As String = Now.ToString("ss")
            'Loop thru files
            For Each TempSCSFile As String In TempFiles
                If UI.WorkCanceled = True Then Exit For
                Dim TempSCSFileNoPath As String = TempSCSFile
                If TempSCSFile.Contains("\") Then TempSCSFileNoPath = TempSCSFileNoPath.Substring(TempSCSFileNoPath.LastIndexOf("\") + 1)
                ' The first character of TempBasePath is taken as the drive letter, so the path is
                ' expected to start with one, as in D:\out.
                UI.SetWorkingPanelText("Extracting: " & TempSCSFileNoPath & vbNewLine & vbNewLine & " Drive free space: " & Files.GetBytesValueDescription(Files.GetDriveFreeSpace(TempBasePath.Substring(0, 1))))
                'Verify file exists
                Dim FileExe As String = Path & Me.FileExe
                If IO.File.Exists(FileExe) Then
                    Dim TempParams As String = ControlChars.Quote & TempSCSFile & ControlChars.Quote & " " & ControlChars.Quote & TempBasePath & ControlChars.Quote
                    'Run tool
                    Dim StartInfo As New ProcessStartInfo With {
                        .FileName = FileExe,
                        .WindowStyle = ProcessWindowStyle.Hidden,
                        .Arguments = TempParams,
                        .RedirectStandardOutput = True,
                        .RedirectStandardError = True,
                        .UseShellExecute = False,
                        .CreateNoWindow = True
                    }

                    Dim MyProcess As Process
                    MyProcess = Process.Start(StartInfo)
                    ' Reading both redirected streams asynchronously keeps their pipes drained so
                    ' the tool cannot stall on a full buffer; the lines themselves are not used.
                    MyProcess.BeginOutputReadLine()
                    MyProcess.BeginErrorReadLine()


                    Do While MyProcess.HasExited = False
                        ' The seconds text changes once a second, so starting at "07" the count
                        ' reaches 5 when "12" is seen; the panel is then refreshed, space is
                        ' checked and the count resets.
                        If TempCurrentSec <> Now.ToString("ss") Then
                            TempCurrentCount += 1
                            TempCurrentSec = Now.ToString("ss")
                        End If

                        If TempCurrentCount >= 5 Then
                            UI.SetWorkingPanelText("Extracting: " & TempSCSFileNoPath & vbNewLine & "Total Files: " & Files.GetFilesCount(TempBasePath, 0).ToString("###,###,###,##0") & vbNewLine & " Drive free space: " & Files.GetBytesValueDescription(Files.GetDriveFreeSpace(TempBasePath.Substring(0, 1))))

                            If Files.GetDriveFreeSpace(TempBasePath.Substring(0, 1)) < 104857600 Then
                                UI.CancelWork()
                                UI.ShowError("Low disk space, cancelling extraction.")
                            End If

                            TempCurrentCount = 0
                        End If

                        Application.DoEvents()

                        If UI.WorkCanceled = True Then
                            ' After Kill the loop keeps polling until HasExited is true; the
                            ' cancel check at the top of the For Each then stops further archives.
                            MyProcess.Kill()
                        End If
                    Loop
                    MyProcess.Dispose()
                Else
                    MsgBox("ClassLibSCSExtractor: ExtractSCSFiles: File not found: " & FileExe)
                End If

                UI.IncreaseWorkProgressValue(1)
            Next
        Catch ex As Exception
            UI.ShowError("ClassLibSCSExtractor: ExtractSCSFiles: Error: " & ex.Message)
        End Try

    End Sub


End Class
