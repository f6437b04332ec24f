''' <summary>
''' Loads where company logos sit on owned-trailer textures from a per-game embedded resource, and
''' scales those positions. GetData splits the resource into lines and hands each data line to
''' GetObject, which parses it into one entry. GetOwnedTrailerInfo then filters that list by trailer
''' name. Scale is a public field set by the caller, and the scaled properties recompute from it on
''' every read.
''' </summary>
Public Class ClassCompanyLogoOwnedTrailerInfo
    Public TrailerNameDef As String = ""
    Public TrailerNameVehicle As String = ""
    Public UVMapSize As Size = Nothing
    Public TrailerLength As String = ""
    Public LocationName As String = ""
    Public PositionA As Rectangle = Nothing
    Public PositionB As Rectangle = Nothing
    Public UseRotatedImageForB As Boolean = False
    Public Scale As Single = 1.0

    Public ReadOnly Property ScaledPositionA As Rectangle
        Get
            Return GetValueScaledPositionA()
        End Get
    End Property

    Public ReadOnly Property ScaledPositionB As Rectangle
        Get
            Return GetValueScaledPositionB()
        End Get
    End Property

    Public ReadOnly Property UVMapSizeScaled As Size
        Get
            ' Each dimension is multiplied by Scale and rounded by CInt: a 2048 by 1024 map at
            ' Scale 0.5 gives 1024 by 512.
            Dim TempOut As New Size(CInt(UVMapSize.Width * Scale), CInt(UVMapSize.Height * Scale))

            Return TempOut
        End Get
    End Property

    Public Shared Function GetData(ByVal TempGame As ClassSCS.EGame) As List(Of ClassCompanyLogoOwnedTrailerInfo)
        Dim TempOut As New List(Of ClassCompanyLogoOwnedTrailerInfo)

        ' Line feeds are removed and the text is split on carriage returns, so CRLF and CR endings
        ' both give one entry per line. Blank lines and lines starting with # are skipped.
        For Each TempLine In CStr(MyLibs.SourceFiles.GetResource(TempGame.ToString & "_Company_Logo_Owned_Trailer_Positions")).Replace(vbLf, "").Split(CChar(vbCr)).ToList
            If TempLine <> "" And Not TempLine.StartsWith("#") Then
                TempOut.Add(GetObject(TempLine))
            End If
        Next

        Return TempOut
    End Function

    Public Shared Function GetOwnedTrailerInfo(ByVal TempInfoList As List(Of ClassCompanyLogoOwnedTrailerInfo), ByVal TempTrailerName As String) As List(Of ClassCompanyLogoOwnedTrailerInfo)
        Dim TempOut As New List(Of ClassCompanyLogoOwnedTrailerInfo)

        For Each TempInfo In TempInfoList
            ' Matching ignores case and accepts either name, so one trailer can return several
            ' entries, for instance one per LocationName.
            If TempInfo.TrailerNameDef.ToLower = TempTrailerName.ToLower Or TempInfo.TrailerNameVehicle.ToLower = TempTrailerName.ToLower Then
                TempOut.Add(TempInfo)
            End If
        Next

        Return TempOut
    End Function

    Private Shared Function GetObject(ByVal TempLine As String) As ClassCompanyLogoOwnedTrailerInfo
        Dim TempOut As New ClassCompanyLogoOwnedTrailerInfo
        ' A line needs nine pipe-separated fields: two names, UV width and height, length,
        ' location, two comma-separated x,y,width,height rectangles, and Boolean text in field 8.
        ' CInt and CBool throw on fields they cannot convert.
        Dim TempParts As List(Of String) = TempLine.Split("|"c).ToList

        TempOut.TrailerNameDef = TempParts(0)
        TempOut.TrailerNameVehicle = TempParts(1)
        TempOut.UVMapSize = New Size(CInt(TempParts(2)), CInt(TempParts(3)))
        TempOut.TrailerLength = TempParts(4)
        TempOut.LocationName = TempParts(5)
        Dim TempTempParts As List(Of String) = TempParts(6).Split(","c).ToList
        TempOut.PositionA = New Rectangle(CInt(TempTempParts(0)), CInt(TempTempParts(1)), CInt(TempTempParts(2)), CInt(TempTempParts(3)))
        TempTempParts = TempParts(7).Split(","c).ToList
        TempOut.PositionB = New Rectangle(CInt(TempTempParts(0)), CInt(TempTempParts(1)), CInt(TempTempParts(2)), CInt(TempTempParts(3)))
        TempOut.UseRotatedImageForB = CBool(TempParts(8))

        Return TempOut
    End Function

    Private Function GetValueScaledPositionA() As Rectangle
        ' CInt rounds to the nearest integer, with ties to even: at Scale 0.5, X 101 gives 50.5
        ' and becomes 50, while Width 1024 gives 512.
        Return New Rectangle(CInt(PositionA.X * Scale), CInt(PositionA.Y * Scale), CInt(PositionA.Width * Scale), CInt(PositionA.Height * Scale))
    End Function

    Private Function GetValueScaledPositionB() As Rectangle
        Return New Rectangle(CInt(PositionB.X * Scale), CInt(PositionB.Y * Scale), CInt(PositionB.Width * Scale), CInt(PositionB.Height * Scale))
    End Function

End Class
