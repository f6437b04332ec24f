Public Class ClassLibMath

    Private ReadOnly RandomNumberGenerator As New Random

    ''' <summary>
    ''' Maps proportionally. For example, (50,25) in (0,0,100,100) mapped into (200,0,400,200) gives
    ''' (400,50). An old region with zero width or height makes CInt throw an OverflowException.
    ''' </summary>
    Function GetNewPointInNewRegionFromOldPointInOldRegion(ByVal TempOldPoint As Point, ByVal TempOldRegion As Rectangle, ByVal TempNewRegion As Rectangle) As Point
        'Getting offset X and Y X Pos is minus sign.
        Dim TempOldOffsetX As Integer = -TempOldRegion.X
        Dim TempOldOffsetY As Integer = -TempOldRegion.Y
        Dim TempNewOffsetX As Integer = -TempNewRegion.X
        Dim TempNewOffsetY As Integer = -TempNewRegion.Y
        'Getting new coordinates by including the offset.
        Dim TempX As Integer = 0
        TempX = CInt(((TempOldPoint.X + TempOldOffsetX) / TempOldRegion.Width) * TempNewRegion.Width)
        Dim TempY As Integer = 0
        TempY = CInt(((TempOldPoint.Y + TempOldOffsetY) / TempOldRegion.Height) * TempNewRegion.Height)
        'Always leave the offset at the end.
        TempX -= TempNewOffsetX
        TempY -= TempNewOffsetY
        'Returning the new point.
        Return New Point(TempX, TempY)
    End Function

    ''' <summary>
    ''' Reads the hex as an IEEE 754 bit pattern. For example, "3F800000" gives 1.0. A leading
    ''' "&amp;" is dropped first.
    ''' </summary>
    Function GetSingleFromHexFloat(ByVal TempHex As String) As Single
        If TempHex.StartsWith("&") Then TempHex = TempHex.Substring(1) 'Negative floats in hex
        Dim TempBytes As Byte() = BitConverter.GetBytes(UInteger.Parse(TempHex, Globalization.NumberStyles.AllowHexSpecifier))
        Return BitConverter.ToSingle(TempBytes, 0)
    End Function

    ''' <summary>
    ''' TempMax is exclusive, so (1,6) returns 1 to 5.
    ''' </summary>
    Function GetRandomNumber(ByVal TempMin As Integer, ByVal TempMax As Integer) As Integer
        Return RandomNumberGenerator.Next(TempMin, TempMax)
    End Function

End Class
