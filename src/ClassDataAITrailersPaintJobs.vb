''' <summary>
''' Keeps the user's AI trailer paint jobs for the current game. It holds one image library with
''' every location image and a dictionary of trailers, keyed by name, that point to those images.
''' Load rebuilds the trailers from each library item's TrailerName and Location tags, then applies
''' per-trailer settings from a text file. Save drops trailers flagged as deleted and writes the
''' library and the text file back. GetNewTrailer and GetDuplicateTrailer add both library items and
''' a dictionary entry. RemoveTrailer only sets a flag, so a deletion takes effect at the next Save.
''' </summary>
Public Class ClassDataAITrailersPaintJobs
    ''' <summary>
    ''' Each item is one location image of one trailer, tagged in UserData with TrailerName and
    ''' Location. Load replaces this instance with one rooted in a per-game subfolder.
    ''' </summary>
    Public OriginalImagesLibrary As New ClassImagesLibrary
    ''' <summary>
    ''' Keys are trailer names and must match the TrailerName tags of the library items and each
    ''' trailer's Name.
    ''' </summary>
    Public Trailers As New Dictionary(Of String, ClassDataAITrailerPaintJob)

    Public ReadOnly Property Path As String
        Get
            Return MyData.Mods.Path & "AI Trailers Paint Jobs\"
        End Get
    End Property

    Public ReadOnly Property BasePath As String
        Get
            Return MyData.Mods.Path & "AI Trailers Paint Jobs\Base\"
        End Get
    End Property

    Public ReadOnly Property Filename As String
        Get
            Return "AI Trailers Paint Jobs Data " & MyData.SCS.CurrentGame.ToString & ".txt"
        End Get
    End Property

    ''' <summary>
    ''' Load all Data
    ''' </summary>
    Public Sub Load()
        Trailers.Clear()

        ' The library path includes the game, so each game keeps its own images next to its own
        ' data file.
        OriginalImagesLibrary = New ClassImagesLibrary With {.Path = Path & "Images Library " & MyData.SCS.CurrentGame.ToString & "\"}

        OriginalImagesLibrary.Load()

        ' complete data
        For Each TempImage In OriginalImagesLibrary.Items
            ' A trailer exists only if at least one image carries its name. The first image seen
            ' for a name creates the entry, and later images attach to it by Location.
            If Not Trailers.ContainsKey(TempImage.Value.UserData("TrailerName")) Then
                Trailers.Add(TempImage.Value.UserData("TrailerName"), New ClassDataAITrailerPaintJob With {.Name = TempImage.Value.UserData("TrailerName")})
            End If

            TempImage.Value.ImageType = ClassOriginalImage.EImageType.Png
            Trailers(TempImage.Value.UserData("TrailerName")).SetData(TempImage.Value.UserData("Location"), TempImage.Value)
        Next

        ' ReadDataLines looks trailers up by name, so the image pass above must run first to
        ' create the entries it fills.
        If IO.File.Exists(Path & Filename) Then
            ReadDataLines(IO.File.ReadAllLines(Path & Filename).ToList)
        End If
    End Sub

    ''' <summary>
    ''' Save all Data
    ''' </summary>
    Public Sub Save()
        ' remove deleted Trailers
        Dim TempDeletedList As New List(Of ClassDataAITrailerPaintJob)

        ' Deleted trailers are collected first because removing entries from a Dictionary while
        ' enumerating it throws.
        For Each TempTrailer In Trailers
            If TempTrailer.Value.Deleted Then
                TempDeletedList.Add(TempTrailer.Value)
            End If
        Next

        For Each TempTrailer In TempDeletedList
            Trailers.Remove(TempTrailer.Name)

            For Each TempData In TempTrailer.LocationData
                If TempData.Value IsNot Nothing Then
                    ' Library items are removed by their FileIndex text, so the images of a
                    ' deleted trailer leave the library before it is saved.
                    OriginalImagesLibrary.RemoveItem(TempData.Value.FileIndex.ToString)
                End If
            Next

            TempTrailer.DeleteDataFiles()
        Next

        ' save data
        If Not IO.Directory.Exists(Path) Then IO.Directory.CreateDirectory(Path)

        OriginalImagesLibrary.Save()

        ' The previous data file goes to the recycle bin instead of being overwritten in place.
        If IO.File.Exists(Path & Filename) Then MyLibs.Files.SendFileToRecycleBin(Path & Filename)

        IO.File.WriteAllLines(Path & Filename, GetDataLines)
    End Sub

    ''' <summary>
    ''' An identical name clashes with a trailer of any type. Otherwise only trailers of the same
    ''' type count. A name also clashes when it differs in case only, or when it maps to the same
    ''' mod name.
    ''' </summary>
    Public Function DoesTrailerNameExist(ByVal TempName As String, ByVal TempType As String) As Boolean
        Dim TempOut As Boolean = False

        For Each TempTrailer In Trailers
            If TempTrailer.Value.Name = TempName OrElse TempTrailer.Value.TrailerType.ToLower = TempType.ToLower AndAlso (TempTrailer.Value.Name.ToLower = TempName.ToLower _
            Or TempTrailer.Value.NameForMod = ClassDataAITrailerPaintJob.GetValueNameForMod(TempName)) Then
                TempOut = True
            End If
        Next

        Return TempOut
    End Function

    Public Function GetDuplicateTrailer(ByRef TempTrailer As ClassDataAITrailerPaintJob) As ClassDataAITrailerPaintJob
        ' The copy is named by prefixing a counter to the source name. The counter starts at 1 and
        ' rises while the name clashes for the same type, up to 1000. For example, if "1 Box"
        ' exists, "Box" is copied as "2 Box".
        Dim TempOut As ClassDataAITrailerPaintJob = TempTrailer.Clone

        Dim TempNewName As String = TempTrailer.Name
        Dim TempNumber As Integer = 1

        TempNewName = TempNumber.ToString & " " & TempTrailer.Name

        While DoesTrailerNameExist(TempNewName, TempTrailer.TrailerType) And TempNumber < 1000
            TempNumber += 1
            TempNewName = TempNumber.ToString & " " & TempTrailer.Name
        End While

        TempOut.Name = TempNewName

        ' The cloned location map is rebuilt so that the copy gets new library items tagged with
        ' the new name.
        TempOut.LocationData.Clear()

        For i = 0 To TempTrailer.LocationData.Count - 1
            Dim TempImage As ClassImagesLibraryItem = Nothing

            TempImage = OriginalImagesLibrary.AddItem(ClassOriginalImage.EImageType.Png)
            TempImage.UserData.Add("TrailerName", TempNewName)
            TempImage.UserData.Add("Location", TempTrailer.LocationData.ElementAt(i).Key)

            If TempTrailer.LocationData.ElementAt(i).Value.OriginalImage.MyImage IsNot Nothing Then
                ' The original image is cloned and all of its data keys are copied. A location
                ' whose original image is Nothing gets a blank PNG item.
                TempImage.OriginalImage.SetImage(CType(TempTrailer.LocationData.ElementAt(i).Value.OriginalImage.MyImage.Clone, Image))

                For Each TempKey In TempTrailer.LocationData.ElementAt(i).Value.OriginalImage.GetDataKeys
                    TempImage.OriginalImage.SetData(TempKey, TempTrailer.LocationData.ElementAt(i).Value.OriginalImage.GetData(TempKey))
                Next
            End If

            If TempTrailer.LocationData.ElementAt(i).Value.EditedImage IsNot Nothing Then
                TempImage.EditedImage = TempTrailer.LocationData.ElementAt(i).Value.EditedImage
            End If

            TempOut.LocationData.Add(TempTrailer.LocationData.ElementAt(i).Key, TempImage)
        Next

        Trailers.Add(TempNewName, TempOut)

        Return TempOut
    End Function

    Public Function GetNewTrailer(ByVal TempName As String, ByVal TempType As String) As ClassDataAITrailerPaintJob
        ' A new trailer is included in the mod by default. It gets one empty PNG library item for
        ' each location listed for its type in the resources.
        Dim TempOut As New ClassDataAITrailerPaintJob With {.IncludeInMod = True}

        ' get locations
        Dim TempLocations As List(Of String) = MyData.Res.AI_Trailers_Paint_Jobs.GetTrailerLocations(TempType, ClassSCS.EGame.NotSet)

        For Each TempLocation In TempLocations
            Dim TempNewImage As ClassImagesLibraryItem = Nothing

            TempNewImage = OriginalImagesLibrary.AddItem(ClassOriginalImage.EImageType.Png)
            TempNewImage.UserData.Add("TrailerName", TempName)
            TempNewImage.UserData.Add("Location", TempLocation)

            TempOut.LocationData.Add(TempLocation, TempNewImage)
        Next

        TempOut.Name = TempName
        TempOut.TrailerType = TempType
        ' Dictionary.Add throws if TempName is already a key.
        Trailers.Add(TempName, TempOut)

        Return TempOut
    End Function

    Public Sub RemoveTrailer(ByVal TempName As String)
        ' The trailer stays in Trailers and in the library until Save removes it together with its
        ' images and data files.
        Trailers(TempName).Deleted = True
    End Sub

    Public Function GetAvailableTrailersForReplace(ByVal TempTrailerType As String) As List(Of String)
        Dim TempOut As New List(Of String)

        MyData.SCS.BaseFiles.LoadAllSCSBaseFiles()

        ' Returns an empty list if the user canceled while the base files were loading.
        If MyLibs.UI.WorkCanceled Then Return TempOut

        Dim FilesToCheck = MyData.SCS.BaseFiles.GetFileNamesInFolder(MyData.SCS.BaseFolders(TempTrailerType, ClassSCS.EGame.NotSet))

        Dim TempTrailerNames As New List(Of String)
        For Each TempFile In FilesToCheck
            ' Each .sii definition file name in the type's base folder becomes a candidate name,
            ' for example "box.sii" becomes "box".
            TempTrailerNames.Add(TempFile.Replace(".sii", ""))
        Next

        ' remove replaces
        For Each TempTrailer In Trailers
            For Each TempReplace In TempTrailer.Value.Replaces
                ' List.Remove drops one occurrence, so a name replaced by any trailer is no longer
                ' offered.
                TempTrailerNames.Remove(TempReplace)
            Next
        Next

        ' remove default
        TempTrailerNames.Remove("default")

        Return TempTrailerNames
    End Function

    ''' <summary>
    ''' The file is a list of tags, each followed by one value line. The exception is
    ''' [IncludeInMod], whose mere presence sets the flag. Every tag applies to the trailer named by
    ''' the last [TrailerName], and lines that are not tags are skipped.
    ''' </summary>
    Private Sub ReadDataLines(ByRef TempLines As List(Of String))
        Dim TempTrailerName As String = ""

        For i = 0 To TempLines.Count - 1
            If TempLines(i) = "" Then Continue For

            Select Case TempLines(i)
                Case "[TrailerName]"
                    TempTrailerName = TempLines(i + 1)
                    ' Raising the loop variable skips the value line, so a value that looks like a
                    ' tag is not read as one.
                    i += 1

                Case "[IncludeInMod]"
                    Trailers(TempTrailerName).IncludeInMod = True

                Case "[TrailerType]"
                    Trailers(TempTrailerName).TrailerType = TempLines(i + 1)
                    i += 1

                Case "[TrailerColor]"
                    Trailers(TempTrailerName).TrailerColor = MyLibs.Graphics.GetColorFromHexABGR(TempLines(i + 1))
                    i += 1

                Case "[ResolutionFactor]"
                    Trailers(TempTrailerName).ResolutionFactor = CDbl(TempLines(i + 1))
                    i += 1

                Case "[UVMappingType]"
                    Trailers(TempTrailerName).UVMappingType = TempLines(i + 1)
                    i += 1

                Case "[Replaces]"
                    Dim TempReplaces As List(Of String) = TempLines(i + 1).Split("|"c).ToList
                    ' The list stays empty when the stored line holds only separators or nothing;
                    ' otherwise it becomes the full split of the line. For example, "a|b" gives
                    ' two entries.
                    Trailers(TempTrailerName).Replaces.Clear()

                    For Each TempItem In TempReplaces
                        If TempItem <> "" Then
                            Trailers(TempTrailerName).Replaces = TempLines(i + 1).Split("|"c).ToList
                        End If
                    Next
                    i += 1

            End Select
        Next
    End Sub

    Private Function GetDataLines() As List(Of String)
        Dim TempOut As New List(Of String)

        ' Tags are written in the order ReadDataLines expects, with each trailer's block starting
        ' with [TrailerName]. [IncludeInMod] is written only when the flag is true.
        For Each TempTrailer In Trailers
            TempOut.Add("[TrailerName]")
            TempOut.Add(TempTrailer.Value.Name)
            If TempTrailer.Value.IncludeInMod Then TempOut.Add("[IncludeInMod]")
            TempOut.Add("[TrailerType]")
            TempOut.Add(TempTrailer.Value.TrailerType)
            TempOut.Add("[TrailerColor]")
            ' The colour is stored as ABGR hex text, which ReadDataLines turns back with
            ' GetColorFromHexABGR.
            TempOut.Add(MyLibs.Graphics.GetHexColorFromABGR(TempTrailer.Value.TrailerColor, True))
            TempOut.Add("[ResolutionFactor]")
            TempOut.Add(TempTrailer.Value.ResolutionFactor.ToString)
            TempOut.Add("[UVMappingType]")
            TempOut.Add(TempTrailer.Value.UVMappingType)
            TempOut.Add("[Replaces]")
            TempOut.Add(MyLibs.General.GetStringFromListItems(TempTrailer.Value.Replaces, "|"))
        Next

        Return TempOut
    End Function

End Class
