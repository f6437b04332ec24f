''' <summary>
''' Talks to a remote command server through one shared WebClient: update checks download a
''' key=value listing, and resources are fetched with Base64-obscured queries and cached as zip
''' files in the remote resources folder. The automatic-update setting is stored in config as "1" or
''' "0", and an empty value means the user has not been asked yet. CheckForUpdates asks once and
''' then fills the public fields that callers read afterwards. Network failures are reported through
''' UI.ShowError and produce empty results rather than exceptions.
''' </summary>
Public Class ClassLibWebRemote

    ''' <summary>
    ''' Embedded in every query URL as "data_2_...", telling the server which query format is sent.
    ''' </summary>
    Private Const CurrentDataVersion As Integer = 2

    Public Property AutoCheck() As Boolean
        Get
            ' Both an unset value and "0" read as False.
            Return MyData.Config.GetData("ClassLibWebRemote.VerifyForUpdates", "") = "1"
        End Get
        Set(value As Boolean)
            SetAutomaticallyCheckForUpdates(value)
        End Set
    End Property

    'METHODS
    'Resources
    Public Function GetResource(TempResourceName As String) As Object
        ' Returns the text or image held in the resource zip, or Nothing for an unknown file type.
        ' The cached zip is reused when its Version.txt equals the version reported by the
        ' server, or when the server reports no version.
        Dim ResultObject As Object = Nothing

        'DOWNLOAD RESOURCE IF NECESSARY
        If Not IO.Directory.Exists(MyData.RemoteResourcesFolder) Then
            IO.Directory.CreateDirectory(MyData.RemoteResourcesFolder)
        End If
        ' The request is a pipe-separated command and resource name, obscured inside SendQuery;
        ' the reply is decoded only when non-empty.
        Dim RemoteResourceVersion As String = SendQuery("GetResourceVersion|" & TempResourceName)
        If RemoteResourceVersion <> "" Then
            RemoteResourceVersion = General.DecodeStringFromBase64Obscured(RemoteResourceVersion)
        Else
            UI.ShowError("ClassLibWebRemote.GetResource: Error: Could not get data (1)." & vbCrLf & TempResourceName)
        End If
        Dim FlagGetRemoteResource As Boolean = True
        Dim LocalResourceFilename As String = MyData.RemoteResourcesFolder & TempResourceName & ".zip"
        If IO.File.Exists(LocalResourceFilename) Then
            Dim LocalZip As New ClassZipFile
            LocalZip.OpenFile(LocalResourceFilename)
            Dim LocalVersion As String = LocalZip.GetText("Version.txt")
            LocalZip.CloseFile()
            ' A failed version query leaves an empty string, which keeps the cached zip, so an
            ' existing copy still works offline.
            If RemoteResourceVersion = LocalVersion OrElse RemoteResourceVersion = "" Then
                'Same version. No need to download.
                FlagGetRemoteResource = False
            End If
        End If
        If FlagGetRemoteResource Then
            ' The old zip is deleted before downloading, so a failed download leaves no cached
            ' file for the next step.
            If IO.File.Exists(LocalResourceFilename) Then
                IO.File.Delete(LocalResourceFilename)
            End If
            Dim RemoteResourceB64ZipFile As String = SendQuery("GetResource|" & TempResourceName)
            If RemoteResourceB64ZipFile <> "" Then
                Try
                    ' The zip arrives as plain Base64, unlike the obscured version string.
                    IO.File.WriteAllBytes(LocalResourceFilename, General.DecodeStringFromBase64(RemoteResourceB64ZipFile))
                Catch ex As Exception
                    UI.ShowError("ClassLibWebRemote.GetResource: Error: Could not get data (3)." & vbCrLf & TempResourceName & vbCrLf & ex.Message)
                End Try
            Else
                UI.ShowError("ClassLibWebRemote.GetResource: Error: Could not get data (2)." & vbCrLf & TempResourceName)
            End If
        End If
        'END DOWNLOAD RESOURCE IF NECESSARY

        'GET RESOURCE
        If IO.File.Exists(LocalResourceFilename) Then
            Dim LocalFileType As String = ""
            Dim TempZip As New ClassZipFile
            TempZip.OpenFile(LocalResourceFilename)
            ' FileType.txt selects which entry is read; the entry name is the resource name plus
            ' the matching extension.
            LocalFileType = TempZip.GetText("FileType.txt")
            Select Case LocalFileType
                Case "Text"
                    ResultObject = TempZip.GetText(TempResourceName & ".txt")
                Case "jpg"
                    ResultObject = TempZip.GetImage(TempResourceName & ".jpg")
                Case "png"
                    ResultObject = TempZip.GetImage(TempResourceName & ".png")
                Case Else
                    MsgBox("ClassLibWebRemote.GetResource: Unknown FileType: " & LocalFileType & vbCrLf & " in: " & TempResourceName)
            End Select
            TempZip.CloseFile()
        Else
            ' With no cached zip, End terminates the whole application after the message.
            MsgBox("ClassLibWebRemote.GetResource: Could not get resource: " & TempResourceName)
            End
        End If
        'END GET RESOURCE

        Return ResultObject
    End Function

    'Update checking
    Public CheckForUpdateChecked As Boolean = False
    ''' <summary>
    ''' Set to True only when versions differ; nothing in this class resets it.
    ''' </summary>
    Public NewVersionAvailable As Boolean = False
    Public VersionNumber As String = ""
    Public ReleaseInformation As String = ""
    Public FullData As Dictionary(Of String, String)
    Public Sub CheckForUpdates(Optional TempForceCheck As Boolean = False)
        ' Runs once per instance unless forced; CheckForUpdateChecked is set even when checking is
        ' disabled or the request failed.
        If Not CheckForUpdateChecked Or TempForceCheck Then
            ' The question is asked only while the setting is empty; the stored answer prevents
            ' asking again.
            If MyData.Config.GetData("ClassLibWebRemote.VerifyForUpdates", "") = "" Then
                If MsgBox("Would you like BEM to automatically check for updates when starting?", vbYesNo) = vbYes Then
                    MyData.Config.SetData("ClassLibWebRemote.VerifyForUpdates", "1")
                Else
                    MyData.Config.SetData("ClassLibWebRemote.VerifyForUpdates", "0")
                End If
            End If
            If MyData.Config.GetData("ClassLibWebRemote.VerifyForUpdates", "") = "1" Then
                General.SetWaitCursor()
                Dim LocalSoftwareInfo As Dictionary(Of String, String) = WebRemote.GetSoftwareInformation
                General.SetDefaultCursor()
                ' An empty result means the request failed or the reply was empty;
                ' GetSoftwareInformation has already shown any exception, so this message appears
                ' only on a forced check.
                If LocalSoftwareInfo.Count > 0 Then
                    If LocalSoftwareInfo.ContainsKey("serverstatus") Then
                        If LocalSoftwareInfo("serverstatus") = "OK" Then
                            FullData = LocalSoftwareInfo
                            'ONLY CORRECT DATA
                            If LocalSoftwareInfo.ContainsKey("version") Then
                                ' Plain string inequality, so any difference, including an older
                                ' server version, flags a new version.
                                If Application.ProductVersion <> LocalSoftwareInfo("version") Then
                                    NewVersionAvailable = True
                                End If
                                VersionNumber = LocalSoftwareInfo("version")
                            End If
                            If LocalSoftwareInfo.ContainsKey("releaseinfo") Then
                                ' The server separates release-note lines with "|".
                                ReleaseInformation = LocalSoftwareInfo("releaseinfo").Replace("|", vbCrLf)
                            End If
                        End If
                    ElseIf LocalSoftwareInfo.ContainsKey("error") Then
                        MsgBox("BEM server error: " & LocalSoftwareInfo("error"))
                    End If
                ElseIf TempForceCheck Then
                    MsgBox("There was an error connecting to BEM's server.")
                End If
            End If
            CheckForUpdateChecked = True
        End If
    End Sub

    'PRIVATE METHODS
    Private MyWebClient = New Net.WebClient
    Private Function GetSoftwareInformation() As Dictionary(Of String, String)
        Dim ResultDictionary As New Dictionary(Of String, String)
        Try
            ' This command is sent in plain text, not through SendQuery's encoding.
            Dim ServerResult As String = MyWebClient.DownloadString(MyData.Config.RemoteCommandURL & "GetSoftwareInfo")
            If ServerResult <> "" Then
                ResultDictionary = DecodeData(ServerResult)
            End If
        Catch ex As Exception
            UI.ShowError("ClassLibWebRemote.GetSoftwareInformation: Error:" & ex.Message & vbCrLf & MyData.Config.RemoteCommandURL & "GetSoftwareInfo")
        End Try
        Return ResultDictionary
    End Function
    Private Function SendQuery(TempQuery As String) As String
        Dim Result As String = ""
        Dim Query As String = General.EncodeStringToBase64Obscured(TempQuery)
        Try
            ' E.g. "GetResource|Logo" is obscured, then appended after "data_2_"; any exception
            ' yields "".
            Result = MyWebClient.DownloadString(MyData.Config.RemoteCommandURL & "data_" & CurrentDataVersion.ToString & "_" & Query)
        Catch ex As Exception
            UI.ShowError("ClassLibWebRemote.SendQuery: Error: " & ex.Message & vbCrLf & "Query: " & Query)
        End Try
        Return Result
    End Function
    Private Sub SetAutomaticallyCheckForUpdates(TempAutoCheck As Boolean)
        If TempAutoCheck Then
            MyData.Config.SetData("ClassLibWebRemote.VerifyForUpdates", "1")
        Else
            MyData.Config.SetData("ClassLibWebRemote.VerifyForUpdates", "0")
        End If
    End Sub

    'AUXILIAR
    Private Function DecodeData(TempData As String) As Dictionary(Of String, String)
        Dim ResultDictionary As New Dictionary(Of String, String)
        ' "<br>" becomes a CR before splitting, and lines that are empty or have no "=" are
        ' skipped; the key ends at the first "=", so "a=b=c" gives key "a", value "b=c". A
        ' duplicate key makes Add throw, and GetSoftwareInformation's Catch then returns its empty
        ' dictionary.
        Dim SourceData As List(Of String) = TempData.Replace("<br>", vbCr).Split(vbCr).ToList
        For Each SourceLine As String In SourceData
            If SourceLine <> "" And SourceLine.Contains("=") Then
                Dim SourceKey As String = SourceLine.Substring(0, SourceLine.IndexOf("="))
                Dim SourceValue As String = SourceLine.Substring(SourceLine.IndexOf("=") + 1)
                ResultDictionary.Add(SourceKey, SourceValue)
            End If
        Next
        Return ResultDictionary
    End Function

End Class
