''' <summary>
''' Collects the file list of one Steam workshop item folder. It reads "versions.sii", and the first
''' key from the "Mod_Version_sii_Keys" resource list that exists there gives the name of the latest
''' version. Entries of "&lt;name&gt;.zip", when the file is a real zip, and of a "&lt;name&gt;"
''' subfolder are merged into Files, lowercased and without duplicates. IsNotZip marks a ".zip" file
''' that fails the zip check, and Filename holds the zip path whenever that file exists.
''' </summary>
Public Class ClassSteamWorkshopItem
    Private ReadOnly _Path As String = ""
    Public Files As New List(Of String)

    Private _IsNotZip As Boolean = False
    Private _Filename As String = ""

    Public ReadOnly Property Path As String
        Get
            Return _Path
        End Get
    End Property

    Public ReadOnly Property IsNotZip As Boolean
        Get
            Return _IsNotZip
        End Get
    End Property

    Public ReadOnly Property Filename As String
        Get
            Return _Filename
        End Get
    End Property


    Public Sub New(TempPath As String)
        _Path = TempPath

        GetData()
    End Sub

    Private Sub GetData()
        Files.Clear()

        'Get the latest folder
        Dim LatestWorkshopItemFolder As String = GetLatestFolder()

        If LatestWorkshopItemFolder <> "" Then
            'zip file
            If IO.File.Exists(Path & LatestWorkshopItemFolder & ".zip") Then
                ' Set before the zip check, so Filename is filled even when IsNotZip ends up true.
                _Filename = Path & LatestWorkshopItemFolder & ".zip"

                If ClassZipFile.IsFileZipFile(Path & LatestWorkshopItemFolder & ".zip") Then
                    Dim TempZipFile As New ClassZipFile
                    TempZipFile.OpenFile(Path & LatestWorkshopItemFolder & ".zip")

                    For Each File In TempZipFile.Files
                        ' Only entries containing a backslash are kept, so names without a folder
                        ' part are skipped.
                        If File.Contains("\") Then
                            ' Lowercasing before the duplicate check makes "Def\A.sii" and
                            ' "def\a.sii" count once, also across the zip and the folder.
                            If Not Files.Contains(File.ToLower()) Then
                                Files.Add(File.ToLower())
                            End If
                        End If
                    Next
                Else
                    _IsNotZip = True
                End If
            End If

            If IO.Directory.Exists(Path & LatestWorkshopItemFolder) Then
                Dim TempFiles As List(Of String) = MyLibs.Files.GetAllFileNames(Path & LatestWorkshopItemFolder, True)

                For Each File In TempFiles
                    If File.Contains("\") Then
                        If Not Files.Contains(File.ToLower()) Then
                            Files.Add(File.ToLower())
                        End If
                    End If
                Next
            End If
        Else
            ' Reached when versions.sii is missing or none of the keys is found; Files then stays
            ' empty.
            MyLibs.UI.ShowError("ClassSteamWorkshopItem.GetData: Could not get latest info from " & Path)
        End If
    End Sub

    Private Function GetLatestFolder() As String
        Dim LatestFolder As String = ""

        Dim VersionsFileName As String = Path & "versions.sii"

        If IO.File.Exists(VersionsFileName) Then
            Dim TempSIIFile As New ClassSCSSIIFile
            TempSIIFile.LoadFromText(IO.File.ReadAllText(VersionsFileName), VersionsFileName)

            Dim Keys As List(Of String) = MyLibs.SourceFiles.GetLinesDataSingle(MyLibs.SourceFiles.GetResource("Mod_Version_sii_Keys"))

            For Each key In Keys
                ' Keys are tried in resource order and the first match wins; later keys are
                ' skipped once a value is found.
                If LatestFolder = "" Then
                    If TempSIIFile.DoesKeywordExist(key) Then
                        LatestFolder = TempSIIFile.GetKeywordValue(key)
                    End If
                End If
            Next
        End If

        Return LatestFolder
    End Function
End Class
