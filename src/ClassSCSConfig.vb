' Loads the game's config.cfg from the data folder into Data, parsing each setting line into a key
' and its quoted value, and later writes the file back. Load must run before Save or DataModified,
' since both read Data. Save rewrites the file only when some line reports a change, emitting
' changed settings in "uset" form and the other stored lines as their original text.
Imports System.IO
''' <summary>
''' config.cfg keyed by setting name; each line keeps its original text so unchanged settings are
''' written back as they were.
''' </summary>
Public Class ClassSCSConfig
    Public Data As Dictionary(Of String, ClassSCSDataConfigLine)
    ''' <summary>
    ''' DataFolder is joined by plain concatenation, so it must already end with a path separator.
    ''' </summary>
    Public ReadOnly Property ConfigFile As String
        Get
            Return MyData.SCS.DataFolder & "config.cfg"
        End Get
    End Property
    Public Function Load() As Boolean
        Dim Result As Boolean = False

        ' Data is replaced on every call, which drops any unsaved changes.
        Data = New Dictionary(Of String, ClassSCSDataConfigLine)
        If File.Exists(ConfigFile) Then
            Try
                Dim AllLines As List(Of String) = File.ReadAllLines(ConfigFile).ToList()
                Dim LineNumber As Integer = 0
                For Each TempLine In AllLines
                    Dim NewConfigLine As New ClassSCSDataConfigLine With {
                        .OriginalLine = TempLine
                    }

                    ' Blank lines and lines starting with "#" after trimming are not parsed. Like
                    ' lines that fail to parse, they are never added to Data, so Save does not
                    ' write them back.
                    If TempLine <> "" And TempLine.Trim().StartsWith("#") = False Then
                        If TempLine.ToLower().StartsWith("uset ") Then TempLine = TempLine.Substring(5).Trim()
                        Try
                            ' For uset g_lang "en", the prefix is removed case-insensitively, the
                            ' key is the trimmed text before the first quote ("g_lang"), and the
                            ' value lies between the first and last quotes ("en"); a line with no
                            ' quote makes Substring throw and is reported.
                            Dim ConfigKey As String = TempLine.Substring(0, TempLine.IndexOf(""""c)).Trim()
                            Dim ConfigValue As String = TempLine.Substring(TempLine.IndexOf(""""c) + 1)
                            ConfigValue = ConfigValue.Substring(0, ConfigValue.LastIndexOf(""""c))
                            ' The first occurrence of a key wins; later duplicates are reported
                            ' and dropped.
                            If Data.ContainsKey(ConfigKey) = False Then
                                NewConfigLine.Key = ConfigKey
                                NewConfigLine.OriginalValue = ConfigValue
                                Data.Add(ConfigKey, NewConfigLine)
                            Else
                                UI.ShowError("ClassSCSConfig.LoadData: Key already exists: " & ConfigKey)
                            End If


                        Catch ex As Exception
                            UI.ShowError("ClassSCSConfig.LoadData: Could not decode line: " & TempLine)
                        End Try
                    End If
                    LineNumber += 1
                Next

                ' A failure outside the per-line handling is caught silently and leaves Result
                ' False.
                Result = True

            Catch ex As Exception

            End Try
        Else
            MsgBox("ClassSCSConfig.LoadData: File not found: " & ConfigFile)
        End If

        Return Result
    End Function
    Public Sub Save()
        Try
            ' Nothing is written when Data is empty or no entry is modified, so an unchanged file
            ' is never rewritten.
            If Data.Count > 0 Then
                If DataModified() Then
                    Dim NewFileData As New List(Of String)

                    For Each TempPair In Data
                        If TempPair.Value.ContainsData Then
                            If TempPair.Value.Modified Then
                                NewFileData.Add("uset " & TempPair.Key & " """ & TempPair.Value.NewValue & """")
                                ' The saved line becomes the original, so the next Save compares with what is on file.
                                TempPair.Value.OriginalLine = NewFileData.Last
                                TempPair.Value.OriginalValue = TempPair.Value.NewValue
                            Else
                                NewFileData.Add(TempPair.Value.OriginalLine)
                            End If
                        Else
                            NewFileData.Add(TempPair.Value.OriginalLine)
                        End If
                    Next
                    ' Lines are emitted in Data's enumeration order, and the old file is deleted
                    ' before the new one is written.
                    If File.Exists(ConfigFile) Then File.Delete(ConfigFile)
                    File.WriteAllLines(ConfigFile, NewFileData)
                End If
            End If

        Catch ex As Exception
            UI.ShowError("ClassSCSConfig.Save: Error: " & ex.Message)
        End Try
    End Sub
    Public Function DataModified() As Boolean
        Dim Result As Boolean = False
        For Each TempSet In Data
            If TempSet.Value.Modified Then Result = True

        Next
        Return Result
    End Function

End Class
