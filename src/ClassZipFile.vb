' Opens a zip archive read-only, keeps its entry names in Files, and reads text, images or files
' out of it. OpenFile must succeed before the read methods or CloseFile are used, because they
' rely on the archive and stream it leaves open; CloseFile releases both. Name lookups ignore
' case: GetFilenameWithCase maps a requested name to the casing stored in the archive. Most
' failures are shown with UI.ShowError rather than thrown, and GetImage returns Nothing on errors
' inside its loop.
Imports System.IO.Compression

Public Class ClassZipFile
    Public Filename As String = "", Files As New List(Of String)

    Private TempFileStream As IO.FileStream = Nothing, TempZip As ZipArchive

    Public Shared Function IsFileZipFile(TempFilename As String) As Boolean
        Dim TempIsFileZipFile As Boolean = False
        ' The file must be longer than 2 bytes, and its first two bytes, read as text, must equal
        ' "pk" ignoring case.
        If MyLibs.Files.GetFileSize(TempFilename) > 2 Then
            If General.ByteArrayToString(MyLibs.Files.ReadBytesFromFile(TempFilename, 0, 2, Nothing)).ToLower = "pk" Then
                TempIsFileZipFile = True
            End If
        End If

        Return TempIsFileZipFile
    End Function

    Public Sub OpenFile(TempFilename As String)
        Try
            ' A file that fails the check is ignored without a message, and Filename and Files
            ' keep their previous values.
            If IsFileZipFile(TempFilename) Then
                Filename = TempFilename

                TempFileStream = New IO.FileStream(TempFilename, IO.FileMode.Open, IO.FileAccess.Read)
                Try
                    TempZip = New System.IO.Compression.ZipArchive(TempFileStream)
                Catch
                    ' If the archive cannot be parsed, the stream is closed here and the exception
                    ' passes to the outer handler, which shows it.
                    TempFileStream.Dispose()
                    TempFileStream = Nothing
                    Throw
                End Try
                Files.Clear()
                For Each TempEntry As ZipArchiveEntry In TempZip.Entries
                    Files.Add(TempEntry.FullName)
                Next
            End If
        Catch TempEx As Exception
            UI.ShowError("ClassZipFile.OpenFile: Error: " & TempEx.Message & vbNewLine & "File: " & TempFilename)
        End Try
    End Sub

    Public Sub CloseFile()
        Try
            ' Calling this with nothing open fails on the null archive, and that failure is shown
            ' as the error message.
            TempZip.Dispose()
            TempZip = Nothing
            TempFileStream.Dispose()
            TempFileStream = Nothing
        Catch Ex As Exception
            UI.ShowError("ClassZipFile.CloseFile: Error: " & Ex.Message & vbNewLine & "File: " & Filename)
        End Try
    End Sub

    Public Function ContainsFile(TempFilename As String) As Boolean
        Dim TempContainsFile As Boolean = False
        For Each TempFile As String In Files
            If TempFile.ToLower = TempFilename.ToLower Then
                TempContainsFile = True
            End If
        Next
        Return TempContainsFile
    End Function

    Public Function GetText(TempFullname As String) As String
        Dim TempContent As String = Nothing
        Try
            ' Maps the name to the archive's own casing. An unknown name becomes "", so no entry
            ' matches and the method returns Nothing.
            TempFullname = GetFilenameWithCase(TempFullname)
            For Each TempEntry As ZipArchiveEntry In TempZip.Entries
                If TempEntry.FullName = TempFullname Then
                    Dim TempReader As New IO.StreamReader(TempEntry.Open)
                    TempContent = TempReader.ReadToEnd
                    TempReader.Close()
                    TempReader.DiscardBufferedData()
                    TempReader.Dispose()
                End If
            Next
        Catch TempEx As Exception
            UI.ShowError("ClassZipFile.GetText: Error: " & TempEx.Message & vbNewLine & "File: " & Filename)
        End Try
        Return TempContent
    End Function

    Public Function GetImage(TempFullname As String) As Image
        Dim TempImage As Image = Nothing
        TempFullname = GetFilenameWithCase(TempFullname)
        For Each TempEntry As ZipArchiveEntry In TempZip.Entries
            If TempEntry.FullName = TempFullname Then
                Try
                    Dim TempTempFilename As String = My.Computer.FileSystem.GetTempFileName()

                    ' The entry is extracted to a temporary file and the loaded bitmap is copied,
                    ' because a Bitmap loaded from a file keeps that file locked; the copies let
                    ' the temporary file be deleted. An exception skips the remaining steps,
                    ' including the deletion.
                    TempEntry.ExtractToFile(TempTempFilename, True)
                    Dim TempOriginalImage As New Bitmap(TempTempFilename)
                    Dim TempCopy As New Bitmap(TempOriginalImage)
                    Dim TempBitmap As Image = CType(TempCopy.Clone, Image)
                    TempCopy.Dispose()
                    TempImage = CType(TempBitmap.Clone, Image)
                    TempBitmap.Dispose()
                    TempOriginalImage.Dispose()

                    IO.File.Delete(TempTempFilename)

                Catch TempEx As Exception

                End Try
            End If
        Next

        Return TempImage
    End Function

    Public Sub ExtractFile(TempFullName As String, TempOutputPath As String)
        ' Files.Contains compares case-sensitively, while GetFileEntry ignores case.
        If Files.Contains(TempFullName) Then
            Try
                Dim TempEntry As ZipArchiveEntry = GetFileEntry(TempFullName)
                If TempEntry IsNot Nothing Then
                    ' Only the entry's file name is appended to TempOutputPath, so folders inside
                    ' the archive are dropped and the path needs a trailing separator.
                    ' ExtractToFile without overwrite throws if the target exists, and the handler
                    ' shows that error.
                    TempEntry.ExtractToFile(TempOutputPath & TempEntry.Name)
                Else
                    UI.ShowError("ClassZipFile: ExtractFile: Entry not found: " & TempFullName & vbNewLine & "in archive: " & Filename)
                End If
            Catch TempEx As Exception
                UI.ShowError("ClassZipFile: ExtractFile: Error: " & TempEx.Message & vbNewLine & "in archive: " & Filename)
            End Try
        Else
            UI.ShowError("ClassZipFile: ExtractFile: File not found: " & TempFullName & vbNewLine & "in archive: " & Filename)
        End If

    End Sub

    Private Function GetFilenameWithCase(TempFilename As String) As String
        Dim TempResult As String = ""
        For Each TempFile As String In Files
            ' The last case-insensitive match wins, and no match returns an empty string.
            If TempFile.ToLower = TempFilename.ToLower Then
                TempResult = TempFile
            End If
        Next
        Return TempResult
    End Function

    Private Function GetFileEntry(TempFullname As String) As ZipArchiveEntry
        Dim TempEntry As ZipArchiveEntry = Nothing
        For Each TempZipEntry As ZipArchiveEntry In TempZip.Entries
            If TempZipEntry.FullName.ToLower = TempFullname.ToLower Then
                TempEntry = TempZipEntry
            End If
        Next
        Return TempEntry
    End Function

End Class
