''' <summary>
''' Keeps a table of known source files, each with game, resource name, extension, category, SCS
''' name and description. Their content is served from a local copy under Path or from the
''' assembly's embedded resources. The table comes from SourceFiles.txt under Path when present,
''' otherwise from the embedded SourceFiles text, and Initialise must run first because every lookup
''' by name searches it. For listed entries a local file overrides the embedded resource, while
''' GetOriginalResource always returns the embedded copy. A malformed row, an unknown local
''' extension or a missing resource shows a message box and stops the application with End.
''' </summary>
Public Class ClassLibSourceFiles
    ''' <summary>
    ''' Set by Initialise once the table is built and each entry has been loaded once.
    ''' </summary>
    Private Initialised As Boolean = False
    ''' <summary>
    ''' Parsed table rows in file order; every lookup scans this list from start to end.
    ''' </summary>
    Private SourceFiles As New List(Of ClassSourceFile)
    '----------------------------------------------------------------------------------
    Public ReadOnly Property Path As String
        Get
            ' Built from MyData.Path on each access, so local overrides are looked for in its
            ' Source Files subfolder.
            Return MyData.Path & "Source Files\"
        End Get
    End Property

    Public Sub Initialise()

        InitialiseSourceFilesData()

        'Load all files in memory.
        For Each TempFile As ClassSourceFile In SourceFiles
            ' False means an entry found in neither the local folder nor the resources is skipped
            ' instead of ending the program; an unrecognised extension on a local file still ends
            ' it.
            GetFile(TempFile.ResourceFilename, False)
        Next

        Initialised = True

    End Sub


    Public Function GetResourceNames(Optional TempStartsWith As String = "") As List(Of String)
        'Returns all the resource names that begin with the phrase in TempStartsWith
        '=====================================================================================================================
        Dim TempNames As New List(Of String)
        '==========================================================
        Dim resEnumerator As IDictionaryEnumerator = My.Resources.ResourceManager.GetResourceSet(Globalization.CultureInfo.CurrentCulture, False, True).GetEnumerator()
        While resEnumerator.MoveNext()
            Dim TempResource As DictionaryEntry = resEnumerator.Current
            '----------------------------------------------------------
            If TempStartsWith = "" Then
                TempNames.Add(TempResource.Key.ToString)
            Else
                If TempResource.Key.ToString.StartsWith(TempStartsWith) Then TempNames.Add(TempResource.Key.ToString)
            End If
        End While


        Return TempNames

    End Function

    Public Function GetResource(TempName As String) As Object
        '==============================================================================================================
        Dim TempResult As Object = Nothing
        '==============================================================================================================
        If TempName <> "" Then
            ' After this replacement, "a-b" and "a_b" resolve to the same resource.
            TempName = TempName.Replace("-", "_")
            Dim TempSourceFile As ClassSourceFile = GetSourceFileByName(TempName)
            If TempSourceFile IsNot Nothing Then
                ' Listed names go through GetFile, which prefers a local file under Path and may
                ' return Nothing when neither copy exists.
                TempResult = GetFile(TempName, False)
            Else
                ' Unlisted names are read straight from the embedded resources; a missing one
                ' shows a message and End terminates the application, so this branch never returns
                ' Nothing.
                TempResult = New Resources.ResourceManager(GetType(FMain).Namespace & ".Resources", Me.GetType.Assembly).GetObject(TempName)
                If TempResult Is Nothing AndAlso TempResult Is Nothing Then
                    MsgBox("ClassLibSourceFiles.GetResource (2): Resource not found: " & TempName)
                    End
                End If
            End If

        Else
            ' An empty name only produces an error, and Nothing is returned.
            UI.ShowError("ClassLibSourceFiles: GetResource: Empty resource name. Please spank the moron who programmed this.")
        End If
        '==============================================================================================================
        Return TempResult

    End Function


    Public Function GetOriginalResource(TempName As String) As Object
        '==============================================================================================================
        Dim TempResult As Object = Nothing
        '==============================================================================================================
        TempName = TempName.Replace("-", "_")
        ' Only listed entries are resolved, always from the embedded resources, ignoring any local
        ' override; an unlisted name returns Nothing silently, a missing resource returns Nothing
        ' after a message.
        Dim TempSourceFile As ClassSourceFile = GetSourceFileByName(TempName)
        If TempSourceFile IsNot Nothing Then
            TempResult = New Resources.ResourceManager(GetType(FMain).Namespace & ".Resources", Me.GetType.Assembly).GetObject(TempName)
            If TempResult Is Nothing Then
                MsgBox("ClassLibSourceFiles.GetOriginalResource: Resource not found: " & TempName)
            End If
        End If
        '==============================================================================================================
        Return TempResult

    End Function

    ''' <summary>
    ''' True when a saved copy of the listed entry under Path overrides the embedded resource.
    ''' </summary>
    Public Function IsSourceFileLocal(TempName As String) As Boolean
        ' TempName must be listed, because GetSourceFileByName returns Nothing otherwise and
        ' reading FolderAndFilename then throws.
        Return IO.File.Exists(Path & GetSourceFileByName(TempName).FolderAndFilename)
    End Function

    Public Function GetSourceFileByName(TempName As String) As ClassSourceFile
        '=============================================================
        Dim TempSourceFile As ClassSourceFile = Nothing
        '=============================================================
        For Each TempFile As ClassSourceFile In SourceFiles
            ' Case is ignored and "-" equals "_", so "Truck-Paint" matches "truck_paint"; the loop
            ' does not stop early, so with duplicate rows the last one wins.
            If TempFile.ResourceFilename.Replace("-", "_").ToLower = TempName.Replace("-", "_").ToLower Then
                TempSourceFile = TempFile
            End If
        Next
        Return TempSourceFile

    End Function

    Public Function GetAllSourceNamesByCategory(TempCategory As ClassSourceFile.ECategories) As List(Of String)
        '================================================================================================
        Dim TempSources As New List(Of String)
        '--------------------------------------------------------------------------------------------------
        For Each TempFile As ClassSourceFile In SourceFiles
            If TempFile.Category = TempCategory Then
                ' Names are returned as written in the table, in table order, without "-" to "_"
                ' normalisation.
                TempSources.Add(TempFile.ResourceFilename)
            End If
        Next

        Return TempSources

    End Function

    Public Function GetResourceNamesAndValues(TempResPrefix As String) As Dictionary(Of String, Double)
        'Methods gets a bunch of resources named something like "PaintSpeed_1_0", "PaintSpeed_2_0", etc... and converts them into a single ordered dictionary for us to use.
        '=================================================================================================================================================================
        Dim TempResults As New Dictionary(Of String, Double)
        '================================================================================================
        Dim TempResources As List(Of String) = MyLibs.SourceFiles.GetResourceNames(TempResPrefix)
        For Each TempResName As String In TempResources
            ' The suffix after the prefix becomes the number: with prefix "PaintSpeed_",
            ' "PaintSpeed_1_0" gives "1.0", i.e. 1.0, and "PaintSpeed__0_5" is rewritten to
            ' "PaintSpeed_-0_5", giving -0.5. The prefix must reach the underscore before the
            ' digits: with "PaintSpeed", "_1_0" becomes ".1.0", which Double.Parse rejects. Keys
            ' are the rewritten names.
            If TempResName.StartsWith(TempResPrefix) Then
                'It's ok if a single underscore, but we have double underscores for downward version, as it's early needed and we don't want to re-do everything
                If TempResName.Contains("__") Then TempResName = TempResName.Replace("__", "_-")
                ' The text-to-Double conversion uses the invariant culture's number format.
                TempResults.Add(TempResName, Double.Parse(TempResName.Substring(TempResPrefix.Length).Replace("_", "."), Globalization.CultureInfo.InvariantCulture))
            End If
        Next

        Return TempResults

    End Function

    Public Function GetLinesData(TempResourceText As String) As List(Of List(Of String))
        '=================================================================================================================================================================
        Dim TempResults As New List(Of List(Of String))
        '================================================================================================
        Dim TempLines As List(Of String) = TempResourceText.Replace(ControlChars.Lf, "").Split(ControlChars.CrLf).ToList
        For Each TempLine As String In TempLines
            ' Rows starting with "#" and empty rows are skipped; every other row becomes its
            ' "|"-separated fields, untrimmed.
            If TempLine.StartsWith("#") = False And TempLine <> "" Then
                TempResults.Add(TempLine.Split("|").ToList)
            End If
        Next
        '================================================================================================
        Return TempResults

    End Function

    Public Function GetLinesDataSingle(TempResourceText As String) As List(Of String)
        'Extracts rows that don't have delimiters nor are comments
        '=================================================================================================================================================================
        Dim TempResults As New List(Of String)
        '================================================================================================
        Dim TempLines As List(Of String) = TempResourceText.Replace(ControlChars.Lf, "").Split(ControlChars.CrLf).ToList
        For Each TempLine As String In TempLines
            ' Same filtering as GetLinesData, but each row is kept whole instead of being split on
            ' "|".
            If TempLine.StartsWith("#") = False And TempLine <> "" Then
                TempResults.Add(TempLine)
            End If
        Next
        '================================================================================================
        Return TempResults

    End Function

    Private Sub InitialiseSourceFilesData()
        '=============================================================================
        SourceFiles.Clear()
        '================================================================================================
        'Here we try to load from a file, as it's easier to update for testing if we don't have to recompile.
        '================================================================================================
        Dim TempInformation As String
        ' A SourceFiles.txt under Path replaces the embedded table, and a message box announces
        ' this on every run.
        Dim TempFilename = Path & "SourceFiles.txt"
        If IO.File.Exists(TempFilename) Then
            TempInformation = IO.File.ReadAllText(TempFilename)
            MsgBox("SourceFiles data loaded from file: " & vbNewLine & Path & "SourceFiles.txt")
        Else
            TempInformation = My.Resources.SourceFiles
        End If
        TempInformation = TempInformation.Replace(ControlChars.Lf, "")
        '================================================================================================
        Dim TempLines As List(Of String) = TempInformation.Split(ControlChars.CrLf).ToList
        For Each TempLine As String In TempLines
            If TempLine.StartsWith("#") = False And TempLine <> "" Then
                ' A row needs at least six "|"-separated fields in the order game, resource name,
                ' extension, category, SCS name, description; fewer cause an index error, which
                ' the Catch turns into a message and End. Extra fields are ignored.
                Dim TempSections As List(Of String) = TempLine.Split("|").ToList
                Try
                    Dim TempSourceFile As New ClassSourceFile With {
                        .Game = ClassSCS.EGameValueFromString(TempSections(0)),
                        .ResourceFilename = TempSections(1),
                        .FileExtension = TempSections(2),
                        .Category = ClassSourceFile.ECategoriesValueFromString(TempSections(3)),
                        .SCSFilename = TempSections(4),
                        .Description = TempSections(5)
                    }
                    SourceFiles.Add(TempSourceFile)
                Catch ex As Exception
                    MsgBox("ClassLibSourceFiles:InitialiseSourceFilesData: Error: " & ex.Message.ToString)
                    End
                End Try
            End If
        Next

    End Sub

    Private Function GetFile(TempName As String, Optional TempShowError As Boolean = True) As Object
        '=====================================================================================================================================================================
        Dim TempResult As Object = Nothing
        '==============================================================================================================
        TempName = TempName.Replace("-", "_")
        Dim TempSourceFile As ClassSourceFile = GetSourceFileByName(TempName)
        ' TempName must be listed, or TempSourceFile is Nothing and this line throws; a local file
        ' at Path plus FolderAndFilename takes priority over the embedded resource.
        If IO.File.Exists(Path & TempSourceFile.FolderAndFilename) = True Then
            ' The table's extension, compared case-sensitively, decides the result type: String
            ' for txt, Byte() for tobj, Bitmap for png.
            Select Case TempSourceFile.FileExtension
                Case "txt"
                    TempResult = IO.File.ReadAllText(Path & TempSourceFile.FolderAndFilename)
                Case "tobj"
                    TempResult = IO.File.ReadAllBytes(Path & TempSourceFile.FolderAndFilename)
                Case "png"
                    Dim TempBitmap As New Bitmap(Path & TempSourceFile.FolderAndFilename)
                    ' The clone is returned, and the Bitmap loaded from the file is disposed.
                    TempResult = TempBitmap.Clone
                    TempBitmap.Dispose()
                Case Else
                    MsgBox("ClassLibSourceFiles: GetFile: Unknown file extension: " & TempSourceFile.FileExtension)
                    End
            End Select
        Else
            ' With no local file the embedded resource is used; when it is missing too,
            ' TempShowError decides between ending the application and returning Nothing.
            TempResult = New Resources.ResourceManager(GetType(FMain).Namespace & ".Resources", Me.GetType.Assembly).GetObject(TempName)
            If TempResult Is Nothing Then
                If TempShowError = True Then
                    MsgBox("ClassLibSourceFiles: GetFile: Resource not found: " & TempName)
                    End
                End If
            End If
        End If
        '==============================================================================================================
        Return TempResult

    End Function


End Class
