' Looks up where paint jobs sit on AI trailers, using a per-game resource table in which each row
' is a list of fields indexed by EFields. Every public query reloads the rows through
' GetDataLines, so nothing is cached and the game can differ from call to call. The list queries
' scan all rows and collect distinct values. The size and rectangle queries pick one row with
' GetTrailerData and split one comma-separated field into numbers.
Imports System.Drawing

Public Class ClassRes_AI_Trailers_Paint_Jobs
    ''' <summary>
    ''' The enum values are used directly as list indexes, so their order must match the column
    ''' order of the resource rows.
    ''' </summary>
    Public Enum EFields
        TrailerType
        TrailerLocation
        LocationImageSize
        BaseTextureResolution
        LocationOnTexture
    End Enum

    Public Function GetTrailerTypes(Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet) As List(Of String)
        Dim Result As New List(Of String)
        Dim TempList As List(Of List(Of String)) = GetDataLines(TempGame)
        For Each TempLine In TempList
            ' Duplicates are compared case-sensitively and kept in first-seen order.
            If Result.Contains(TempLine(EFields.TrailerType)) = False Then Result.Add(TempLine(EFields.TrailerType))
        Next


        Return Result
    End Function
    Public Function GetTrailerLocations(TempTrailerType As String, Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet) As List(Of String)
        Dim Result As New List(Of String)
        Dim TempList As List(Of List(Of String)) = GetDataLines(TempGame)
        For Each TempLine In TempList
            ' Trailer type is matched ignoring case, but locations are de-duplicated
            ' case-sensitively.
            If TempLine(EFields.TrailerType).ToLower() = TempTrailerType.ToLower Then
                If Result.Contains(TempLine(EFields.TrailerLocation)) = False Then Result.Add(TempLine(EFields.TrailerLocation))
            End If
        Next
        ' Removes the exact "Blank" entry if present; after de-duplication there is at most one.
        Result.Remove("Blank")
        Return Result
    End Function
    ''' <summary>
    ''' Returns either an empty list or a list holding the single string "Blank" when the type has a
    ''' row with that location.
    ''' </summary>
    Public Function GetTrailerLocationsBlank(TempTrailerType As String, Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet) As List(Of String)
        Dim Result As New List(Of String)
        Dim TempList As List(Of List(Of String)) = GetDataLines(TempGame)
        For Each TempLine In TempList
            If TempLine(EFields.TrailerType).ToLower() = TempTrailerType.ToLower Then
                If Result.Contains(TempLine(EFields.TrailerLocation)) = False Then
                    If TempLine(EFields.TrailerLocation) = "Blank" Then Result.Add(TempLine(EFields.TrailerLocation))
                End If
            End If
        Next
        Return Result
    End Function
    Public Function GetTrailerImageSize(TempTrailerType As String, TempTrailerLocation As String, Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet) As Size
        Dim Result As New Size
        Dim TempList As List(Of String) = GetTrailerData(TempTrailerType, TempTrailerLocation, TempGame)
        If TempList.Count > 0 Then
            ' The field holds "width,height"; for "512,256" the strings convert implicitly to
            ' Size(512, 256), and with no matching row the empty Size (0,0) is returned.
            Dim TempSize As List(Of String) = TempList(EFields.LocationImageSize).Split(",").ToList()
            Result = New Size(TempSize(0), TempSize(1))
        End If


        Return Result
    End Function
    Public Function GetBaseTextureResolution(TempTrailerType As String, TempTrailerLocation As String, Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet) As Size
        Dim Result As New Size
        Dim TempList As List(Of String) = GetTrailerData(TempTrailerType, TempTrailerLocation, TempGame)
        If TempList.Count > 0 Then
            Dim TempSize As List(Of String) = TempList(EFields.BaseTextureResolution).Split(",").ToList()
            Result = New Size(TempSize(0), TempSize(1))
        End If


        Return Result
    End Function
    Public Function GetLocationOnTexture(TempTrailerType As String, TempTrailerLocation As String, Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet) As Rectangle
        Dim Result As New Rectangle
        Dim TempList As List(Of String) = GetTrailerData(TempTrailerType, TempTrailerLocation, TempGame)
        If TempList.Count > 0 Then
            Dim TempSize As List(Of String) = TempList(EFields.LocationOnTexture).Split(",").ToList()
            ' The field holds "x,y,width,height", each part converted implicitly to Integer.
            Result = New Rectangle(TempSize(0), TempSize(1), TempSize(2), TempSize(3))
        End If


        Return Result
    End Function


#Region "Private Methods"
    Private Function GetDataLines(TempGame As ClassSCS.EGame) As List(Of List(Of String))
        ' NotSet is resolved by MyData.SCS.GetGameFrom before the game name forms the resource
        ' name "<game>_AI_Trailers_Paint_Jobs".
        TempGame = MyData.SCS.GetGameFrom(TempGame)
        Return SourceFiles.GetLinesData(SourceFiles.GetResource(TempGame.ToString & "_AI_Trailers_Paint_Jobs"))
    End Function
    Private Function GetTrailerData(TempTrailerType As String, TempTrailerLocation As String, Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet) As List(Of String)
        Dim Result As New List(Of String)
        Dim TempList As List(Of List(Of String)) = GetDataLines(TempGame)
        ' The loop does not stop at a match, so when several rows share the type and location
        ' (ignoring case) the last one wins; no match leaves the empty list that callers check
        ' with Count > 0.
        For Each TempLine In TempList
            If TempLine(EFields.TrailerType).ToLower() = TempTrailerType.ToLower Then
                If TempLine(EFields.TrailerLocation).ToLower = TempTrailerLocation.ToLower Then
                    Result = TempLine

                End If
            End If
        Next

        Return Result
    End Function

#End Region

End Class
