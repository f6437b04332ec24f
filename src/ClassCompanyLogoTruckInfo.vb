''' <summary>
''' Loads per-truck logo placement data from a game-specific text resource and serves it in scaled
''' form. GetData splits the resource into lines, skips blank lines and lines starting with "#", and
''' turns each remaining line into one object through GetObject. GetTruckInfo then picks the entries
''' for one truck from that list. Each object keeps its unscaled rectangles and UV map size, and the
''' read-only Scaled properties recompute them from Scale on every read, so Scale must be set before
''' those properties are read.
''' </summary>
Public Class ClassCompanyLogoTruckInfo
    Public TruckNameDef As String = ""
    Public TruckNameVehicle As String = ""
    Public UVMapSize As Size = Nothing
    Public Position As Rectangle = Nothing
    Public Rotated180Position As Rectangle = Nothing
    Public UseAlternateUVMap As Boolean = False
    Public UseRotatedImage As Boolean = False
    Public SuitableFor As List(Of String) = New List(Of String)
    Public Scale As Single = 1.0F

    Public ReadOnly Property ScaledPosition As Rectangle
        Get
            Return GetValueScaledPosition()
        End Get
    End Property

    Public ReadOnly Property ScaledPositionRotated As Rectangle
        Get
            Return GetValueScaledPositionRotated()
        End Get
    End Property

    Public ReadOnly Property UVMapSizeScaled() As Size
        Get
            ' CInt rounds to the nearest integer and resolves halves to even, so a 2048 map at
            ' Scale 0.5 gives 1024, and odd products such as 101 × 0.5 = 50.5 become 50.
            Return New Size(CInt(UVMapSize.Width * Scale), CInt(UVMapSize.Height * Scale))
        End Get
    End Property


    Public Shared Function GetData(TempGame As ClassSCS.EGame) As List(Of ClassCompanyLogoTruckInfo)
        Dim returnlist As New List(Of ClassCompanyLogoTruckInfo)

        ' The resource key is the game enum's name followed by "_Company_Logo_Positions". Removing
        ' line feeds and splitting on carriage returns turns CRLF line breaks into single split
        ' points.
        Dim Lines As List(Of String) = CStr(MyLibs.SourceFiles.GetResource(TempGame.ToString & "_Company_Logo_Positions")).Replace(Chr(10), "").Split(Chr(13)).ToList()

        For Each Line As String In Lines
            If Line <> "" And Not Line.StartsWith("#") Then
                'Add To List
                returnlist.Add(GetObject(Line))
            End If
        Next

        Return returnlist
    End Function

    Public Shared Function GetTruckInfo(TempInfoList As List(Of ClassCompanyLogoTruckInfo), TempTruckName As String) As List(Of ClassCompanyLogoTruckInfo)
        Dim returnlist As New List(Of ClassCompanyLogoTruckInfo)

        For Each Item As ClassCompanyLogoTruckInfo In TempInfoList
            ' Matches on either the def name or the vehicle name, ignoring case. Several entries
            ' can match one truck, and the list comes back empty when none do.
            If Item.TruckNameDef.ToLower() = TempTruckName.ToLower() Or Item.TruckNameVehicle.ToLower() = TempTruckName.ToLower() Then
                returnlist.Add(Item)
            End If
        Next

        Return returnlist
    End Function

    Private Shared Function GetObject(TempLine As String) As ClassCompanyLogoTruckInfo
        Dim returnobject As New ClassCompanyLogoTruckInfo()
        ' A line holds eight pipe-separated fields in this order: def name, vehicle name, UV map
        ' size, position "x,y,w,h", rotated position "x,y,w,h", alternate UV flag, rotated image
        ' flag, suitable-for list.
        Dim List As List(Of String) = TempLine.Split("|"c).ToList()
        Dim SmallList As List(Of String)
        Dim SuitableForStr As String
        returnobject.TruckNameDef = List(0)
        returnobject.TruckNameVehicle = List(1)
        ' A single number is used for both width and height, so the UV map is always square; for
        ' example "2048" gives 2048×2048.
        returnobject.UVMapSize = New Size(CInt(List(2)), CInt(List(2)))
        SmallList = List(3).Split(","c).ToList()
        returnobject.Position = New Rectangle(CInt(SmallList(0)), CInt(SmallList(1)), CInt(SmallList(2)), CInt(SmallList(3)))
        SmallList = List(4).Split(","c).ToList()
        returnobject.Rotated180Position = New Rectangle(CInt(SmallList(0)), CInt(SmallList(1)), CInt(SmallList(2)), CInt(SmallList(3)))
        ' CBool accepts "True"/"False" in any case, or numeric text where 0 is False.
        returnobject.UseAlternateUVMap = CBool(List(5))
        returnobject.UseRotatedImage = CBool(List(6))
        SuitableForStr = List(7)

        returnobject.SuitableFor = New List(Of String)
        ' "*" leaves SuitableFor empty. Any other value is split on semicolons, so "a;b" gives two
        ' entries.
        If SuitableForStr <> "*" Then returnobject.SuitableFor = SuitableForStr.Split(";"c).ToList()

        Return returnobject
    End Function

    Private Function GetValueScaledPosition() As Rectangle
        Dim returnrec As New Rectangle
        ' Each coordinate is scaled independently. Position (100,40,300,50) with Scale 0.5 gives
        ' (50,20,150,25).
        returnrec.X = CInt(Me.Position.X * Scale)
        returnrec.Y = CInt(Me.Position.Y * Scale)
        returnrec.Width = CInt(Me.Position.Width * Scale)
        returnrec.Height = CInt(Me.Position.Height * Scale)
        Return returnrec
    End Function

    Private Function GetValueScaledPositionRotated() As Rectangle
        Dim returnrec As New Rectangle
        returnrec.X = CInt(Me.Rotated180Position.X * Scale)
        returnrec.Y = CInt(Me.Rotated180Position.Y * Scale)
        returnrec.Width = CInt(Me.Rotated180Position.Width * Scale)
        returnrec.Height = CInt(Me.Rotated180Position.Height * Scale)
        Return returnrec
    End Function

End Class
