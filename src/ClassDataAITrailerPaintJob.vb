''' <summary>
''' Describes one AI trailer paint job: a name, a trailer type and colour, and an edited image for
''' each trailer location, keyed by location name. Placement comes from a game-specific text
''' resource whose lines give, per location, a size, the original texture size and the location's
''' rectangle in that texture. GetImageOutputRectangle scales that rectangle to any output size
''' requested. GetFinalImage fills a canvas with TrailerColor, draws each location's edited image
''' into its scaled rectangle, then paints the type's blank locations over in the same colour.
''' Rename also refiles the job in MyData.Mods.AITrailersPaintJob.Trailers, whose key must stay
''' equal to Name.
''' </summary>
Public Class ClassDataAITrailerPaintJob
    Public Name As String = ""
    ''' <summary>
    ''' One image item per location name; keys are matched case-insensitively against the resource's
    ''' location field, and the key "Blank" is skipped when composing.
    ''' </summary>
    Public LocationData As New Dictionary(Of String, ClassImagesLibraryItem)
    Public TrailerType As String = ""
    Public TrailerColor As Color = Color.White
    Public ResolutionFactor As Double = 1
    Public UVMappingType As String
    Public Replaces As New List(Of String)
    Public IncludeInMod As Boolean = False
    Public Deleted As Boolean = False
    Public ReadOnly Property NameForMod As String
        Get
            NameForMod = GetValueNameForMod(Name)
        End Get
    End Property
    Public ReadOnly Property Clone As ClassDataAITrailerPaintJob
        Get
            Clone = GetValueClone()
        End Get
    End Property
    Private Function GetValueClone() As ClassDataAITrailerPaintJob
        ' The copy always starts undeleted, gets its own Replaces list, and holds each location
        ' item's Clone rather than the same object.
        GetValueClone = New ClassDataAITrailerPaintJob With {.Name = Name, .TrailerType = TrailerType, .TrailerColor = TrailerColor, .ResolutionFactor = ResolutionFactor, .UVMappingType = UVMappingType, .IncludeInMod = IncludeInMod, .Deleted = False}

        For Each TempReplacement As String In Replaces
            GetValueClone.Replaces.Add(TempReplacement)
        Next

        For Each TempItem In LocationData
            GetValueClone.LocationData.Add(TempItem.Key, TempItem.Value.Clone)
        Next
    End Function
    ''' <summary>
    ''' Makes a mod-safe id by lower-casing the name and keeping only a-z and 0-9. "My Trailer 2"
    ''' has 12 characters, is not cut, and becomes "mytrailer2", while a name of 13 or more
    ''' characters is first cut to its first 11. If nothing survives, the current time's binary form
    ''' as text is used, cut to 11 characters when longer than 12.
    ''' </summary>
    Public Shared Function GetValueNameForMod(TempTrailerName As String) As String
        GetValueNameForMod = ""
        Dim TempString As String = TempTrailerName.ToLower
        If TempString.Length > 12 Then TempString = TempString.Substring(0, 11)
        TempString.Replace(" ", "_")
        For Each TempChar As Char In TempString
            If "abcdefghijklmnopqrstuvwxyz0123456789".Contains(TempChar) Then
                GetValueNameForMod &= TempChar
            End If
        Next
        If GetValueNameForMod = "" Then GetValueNameForMod = Now.ToBinary.ToString
        If GetValueNameForMod.Length > 12 Then GetValueNameForMod = GetValueNameForMod.Substring(0, 11)
    End Function
    Public Sub SetData(TempLocationName As String, ByRef TempData As ClassImagesLibraryItem)
        ' Dictionary.Add throws when the location already has data, so each location can be set
        ' only once per job.
        LocationData.Add(TempLocationName, TempData)
    End Sub
    Public Sub DeleteDataFiles()
        For Each TempItem As KeyValuePair(Of String, ClassImagesLibraryItem) In LocationData
            ' Items that are Nothing are skipped; each present item removes its own files.
            If TempItem.Value IsNot Nothing Then TempItem.Value.DeleteDataFiles()
        Next
    End Sub
    Public Sub Rename(TempNewName As String)
        ' The trailers are keyed by Name, so the trailer is filed again under the new name.
        MyData.Mods.AITrailersPaintJob.Trailers.Remove(Name)
        MyData.Mods.AITrailersPaintJob.Trailers.Add(TempNewName, Me)
        ' Name changes only after the re-add, and each location item's TrailerName entry is
        ' rewritten to match the new name.
        Name = TempNewName
        For Each TempImage As KeyValuePair(Of String, ClassImagesLibraryItem) In LocationData
            TempImage.Value.UserData("TrailerName") = TempNewName
        Next
    End Sub
    ''' <summary>
    ''' Reads the size field as a comma-separated width,height pair from the resource line whose
    ''' location matches. Every line is scanned, so the last match wins, and an unknown location
    ''' yields a 0x0 Size.
    ''' </summary>
    Public Function GetImageSize(TempLocation As String) As Size
        GetImageSize = New Size

        For Each TempCurrentDatabaseLine In MyLibs.SourceFiles.GetLinesData(CStr(MyLibs.SourceFiles.GetResource(MyData.SCS.CurrentGame.ToString & "_AI_Trailers_Paint_Jobs")))
            '0 Trailer Name
            '1 Location
            '2 Resolution 660 x 871
            '3 Original Image Size 660 x 871
            '4 Location of the modified Image 1 x 1 x 358 x 656 (+2+2)
            If TempCurrentDatabaseLine(1).ToLower = TempLocation.ToLower Then
                Dim TempSize As List(Of String) = TempCurrentDatabaseLine(2).Split(",").ToList
                GetImageSize = New Size(CInt(TempSize(0)), CInt(TempSize(1)))
            End If
        Next


    End Function
    ''' <summary>
    ''' Computes the rectangle for a canvas 4 pixels larger each way, then moves it 2 pixels up and
    ''' left and widens it by 2, so the edited image is drawn a little past its exact placement.
    ''' </summary>
    Public Function GetImageOutputRectangleLarger(TempLocation As String, TempSize As Size) As Rectangle
        GetImageOutputRectangleLarger = GetImageOutputRectangle(TempLocation, New Size(TempSize.Width + 4, TempSize.Height + 4))
        GetImageOutputRectangleLarger = New Rectangle(GetImageOutputRectangleLarger.Left - 2, GetImageOutputRectangleLarger.Top - 2, GetImageOutputRectangleLarger.Width + 2, GetImageOutputRectangleLarger.Height + 2)
    End Function
    ''' <summary>
    ''' Scales the location's rectangle from original-texture pixels to TempSize. For an original
    ''' size of 660,871 and a request of 1320,1742, both factors are 2, so a stored 1,1,358,656
    ''' becomes 2,2,716,1312. With no match, the result is an empty Rectangle.
    ''' </summary>
    Public Function GetImageOutputRectangle(TempLocation As String, TempSize As Size) As Rectangle
        GetImageOutputRectangle = New Rectangle
        For Each TempCurrentDatabaseLine In MyLibs.SourceFiles.GetLinesData(CStr(MyLibs.SourceFiles.GetResource(MyData.SCS.CurrentGame.ToString & "_AI_Trailers_Paint_Jobs")))
            '0 Trailer Name
            '1 Location
            '2 Resolution 660 x 871
            '3 Original Image Size 660 x 871
            '4 Location of the modified Image 1 x 1 x 358 x 656 (+2+2)
            If TempCurrentDatabaseLine(1).ToLower = TempLocation.ToLower Then
                Dim TempOriginalImage As List(Of String) = TempCurrentDatabaseLine(3).Split(",").ToList
                Dim TempOriginalImageSize As New Size(CInt(TempOriginalImage(0)), CInt(TempOriginalImage(1)))
                Dim TempFactorX As Double = TempSize.Width / TempOriginalImageSize.Width
                Dim TempFactorY As Double = TempSize.Height / TempOriginalImageSize.Height

                Dim TempRectangle As List(Of String) = TempCurrentDatabaseLine(4).Split(",").ToList
                GetImageOutputRectangle = New Rectangle(CInt(CDbl(TempRectangle(0)) * TempFactorX), CInt(CDbl(TempRectangle(1)) * TempFactorY), CInt(CDbl(TempRectangle(2)) * TempFactorX), CInt(CDbl(TempRectangle(3)) * TempFactorY))
            End If
        Next
    End Function
    ''' <summary>
    ''' Returns a clone of the composed canvas, so the working bitmap and its Graphics can both be
    ''' disposed before returning.
    ''' </summary>
    Public Function GetFinalImage(TempSize As Size) As Image
        Dim TempBmp As New Bitmap(TempSize.Width, TempSize.Height)
        Dim TempG As Graphics = System.Drawing.Graphics.FromImage(TempBmp)
        MyLibs.Graphics.SetGraphicsQuality(TempG)
        TempG.Clear(TrailerColor)

        For Each TempImage As KeyValuePair(Of String, ClassImagesLibraryItem) In LocationData
            If TempImage.Key <> "Blank" Then
                If TempImage.Value.EditedImage IsNot Nothing Then
                    TempG.DrawImage(TempImage.Value.EditedImage, GetImageOutputRectangleLarger(TempImage.Key, TempSize), New Rectangle(0, 0, TempImage.Value.EditedImage.Width, TempImage.Value.EditedImage.Height), GraphicsUnit.Pixel)
                End If
            End If
        Next

        ' Blank locations are filled after the images, so the trailer colour covers anything an
        ' image drew there.
        For Each TempImage As String In MyData.Res.AI_Trailers_Paint_Jobs.GetTrailerLocationsBlank(TrailerType, ClassSCS.EGame.NotSet)
            Using TempBrush As New SolidBrush(TrailerColor)
                TempG.FillRectangle(TempBrush, GetImageOutputRectangle(TempImage, TempSize))
            End Using
        Next

        Dim TempImageResult As Image = CType(TempBmp.Clone, Image)
        TempG.Dispose() : TempG = Nothing
        TempBmp.Dispose() : TempBmp = Nothing

        GetFinalImage = TempImageResult
    End Function
End Class
