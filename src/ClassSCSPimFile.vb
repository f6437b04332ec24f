''' <summary>
''' Holds the UV layouts of mesh pieces parsed from either a text PIM dump or an OBJ file, and draws
''' chosen pieces' UV triangles into an image. ReadLines or ReadLinesOBJ fill Pieces, where each
''' piece has named lists of UV coordinates and triangles whose corner indices point into those
''' lists. GetUVImage then draws one UV set across a list of positions in Pieces. GetWorkCount gives
''' the number of triangles for those same positions, which matches the progress steps GetUVImage
''' reports. ReadLines and GetUVImage both report progress in blocks of 500 and check
''' MyLibs.UI.WorkCanceled, and a failed parse or a cancel leaves Pieces empty.
''' </summary>
Public Class ClassSCSPimFile

#Region "Variables"

    Public Pieces As New List(Of ClassSCSPimPiece)
    ''' <summary>
    ''' Default drawing colours for GetUVImage: a translucent grey background, opaque black edges
    ''' and a half-transparent white fill.
    ''' </summary>
    Public BackgroundColor As Color = Color.FromArgb(100, 100, 100, 100)
    Public LinesColor As Color = Color.FromArgb(255, 0, 0, 0)
    Public FillColor As Color = Color.FromArgb(150, 255, 255, 255)
    ''' <summary>
    ''' GetUVImage uses this width when its line-width argument is left at -1.
    ''' </summary>
    Public LineWidth As Integer = 1
    ''' <summary>
    ''' ReadLinesOBJ sets this to True, and nothing shown sets it back to False.
    ''' </summary>
    Public IsOBJFile As Boolean = False

#End Region

    ''' <summary>
    ''' Full path
    ''' </summary>
    ''' <remarks></remarks>
    Public Filename As String = ""

#Region "Properties and Functions"

    ''' <summary>
    ''' Filename only without path
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property FilenameNoPath As String
        Get
            ' LastIndexOf returns -1 when there is no backslash, and adding 1 gives 0, so a bare
            ' name comes back whole; "C:\a\b.pim" gives "b.pim".
            Return Filename.Substring(Filename.LastIndexOf("\") + 1)
        End Get
    End Property

    ''' <summary>
    ''' In OBJ files the texture-coordinate numbers count across the whole file and start at 1,
    ''' while each piece here keeps its own list from 0, so face indices are shifted by the number
    ''' of coordinates in earlier pieces. Each "o " line starts a piece, and the run of "vt " lines
    ''' that follows fills one UV set named "UV0".
    ''' </summary>
    Public Sub ReadLinesOBJ(ByRef TempLines As List(Of String))
        Try
            IsOBJFile = True
            Dim TempCollectingUVTriangles As Boolean = False
            Dim TempPiece As ClassSCSPimPiece = Nothing
            Dim TempUV As ClassUV = Nothing
            Dim TempCornerCoordsUVCount As Long = 0
            Dim TempIndex As Integer = 0
            For Each TempLine As String In TempLines
                If TempLine.StartsWith("o ") Then   'New piece
                    If TempPiece IsNot Nothing Then
                        ' When the next object starts, the previous piece's coordinate count is
                        ' added to the offset. A piece with no UV set makes Item(0) throw, which
                        ' ends in the Catch block and clears every piece.
                        TempCornerCoordsUVCount += TempPiece.UVs.Item(0).UVCoordsX.Count
                    End If
                    TempCollectingUVTriangles = False
                    TempPiece = New ClassSCSPimPiece
                    TempPiece.Index = TempIndex
                    Pieces.Add(TempPiece)
                    TempIndex += 1
                Else
                    If TempLine.StartsWith("vt ") Then  'New UV coordinate
                        If TempCollectingUVTriangles = False Then
                            ' If a "vt " line comes before any "o " line, a piece is created for
                            ' it so the coordinates have somewhere to go.
                            If TempPiece Is Nothing Then
                                TempPiece = New ClassSCSPimPiece
                                TempPiece.Index = TempIndex
                                Pieces.Add(TempPiece)
                            End If
                            TempUV = New ClassUV
                            TempUV.UVName = "UV0"
                            TempPiece.UVs.Add(TempUV)
                            TempCollectingUVTriangles = True
                        End If
                        If TempCollectingUVTriangles Then
                            ' The text after "vt " is split at its first space into u and v, and
                            ' each part is read with Val.
                            Dim TempData As String = TempLine.Substring(3)
                            TempUV.UVCoordsX.Add(Val(TempData.Substring(0, TempData.IndexOf(" "))))
                            TempUV.UVCoordsY.Add(Val(TempData.Substring(TempData.IndexOf(" ") + 1)))
                        End If
                    End If
                    If TempLine.StartsWith("f ") Then    'New triangle UV
                        ' Only the three corners before the first three spaces are used, and from
                        ' each only the field after the first slash, which is the texture index. A
                        ' corner with no slash makes index 1 out of range, and the Catch block
                        ' then clears Pieces.
                        Dim TempData As String() = TempLine.Substring(2).Split(" ")
                        Dim TempArrCorner1 As String() = TempData(0).Split("/")
                        Dim TempArrCorner2 As String() = TempData(1).Split("/")
                        Dim TempArrCorner3 As String() = TempData(2).Split("/")
                        Dim TempUVCoordsIdx1 As String = TempArrCorner1(1)
                        Dim TempUVCoordsIdx2 As String = TempArrCorner2(1)
                        Dim TempUVCoordsIdx3 As String = TempArrCorner3(1)
                        Dim TempTriangle As New ClassTriangle
                        ' For example, with an offset of 4 from a first piece that had 4
                        ' coordinates, "f 1/5/1 2/6/2 3/7/3" gives corners 0, 1 and 2.
                        TempTriangle.CornerIdx1 = CInt(TempUVCoordsIdx1) - 1 - TempCornerCoordsUVCount
                        TempTriangle.CornerIdx2 = CInt(TempUVCoordsIdx2) - 1 - TempCornerCoordsUVCount
                        TempTriangle.CornerIdx3 = CInt(TempUVCoordsIdx3) - 1 - TempCornerCoordsUVCount
                        TempPiece.Triangles.Add(TempTriangle)
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any exception abandons the whole file, and Pieces is cleared so no partly read data
            ' is left.
            MyLibs.UI.ShowError("Could not decode obj file. Obj file support is experimental and may not fully work.")
            Pieces.Clear()
        End Try
    End Sub

    ''' <param name="TempLines">The lines of the PIM file</param>
    Public Sub ReadLines(ByRef TempLines As List(Of String))
        ' Lines are ignored until the first line starting with "Piece {". After that the flag
        ' stays True, so every later "Index: " line starts a new piece object. A piece is added to
        ' Pieces only when its first "_UV" tag is found, but triangles read before or after that
        ' tag all go onto the same object.
        Dim TempIsReadingPiece As Boolean = False
        Dim TempIsReadingUVsCoords As Boolean = False
        Dim TempIsReadingTriangles As Boolean = False
        Dim TempCurrentPiece As ClassSCSPimPiece = Nothing
        Dim TempCurrentUV As ClassUV = Nothing
        Dim TempLineIndex As Integer = 0
        Try
            For Each TempLine As String In TempLines
                If TempIsReadingPiece = False Then
                    If TempLine.StartsWith("Piece {") Then
                        TempIsReadingPiece = True
                    End If
                Else
                    If TempLine.Contains("Index: ") Then
                        TempCurrentPiece = New ClassSCSPimPiece
                        ' The number after ": " is read with Val; "  Index: 3" gives 3.
                        TempCurrentPiece.Index = CInt(Val(TempLine.Substring(TempLine.IndexOf(": ") + 2)))
                    End If
                    ' Triangle lines are tested before the "Triangles {" check below, so the
                    ' header line that turns the flag on is never read as data. A line with only
                    ' "}" ends the block.
                    If TempIsReadingTriangles Then
                        If TempLine.Contains("(") And TempLine.Contains(")") Then
                            ' The text inside the brackets is split into three numbers: the first
                            ' before the first space, the second up to the next space, and the
                            ' third after the last space. Extra spaces are tolerated because each
                            ' part is trimmed; "( 0  1  2 )" gives 0, 1 and 2.
                            Dim TempLine1 As String = TempLine.Substring(TempLine.IndexOf("(") + 1)
                            TempLine1 = TempLine1.Substring(0, TempLine1.IndexOf(")")).Trim
                            Dim TempValue1 As String = TempLine1.Substring(0, TempLine1.IndexOf(" ")).Trim
                            Dim TempValue2 As String = TempLine1.Substring(TempLine1.IndexOf(" ") + 1).Trim.Substring(0, TempLine1.Substring(TempLine1.IndexOf(" ") + 1).Trim.IndexOf(" ")).Trim
                            Dim TempValue3 As String = TempLine1.Substring(TempLine1.LastIndexOf(" ") + 1)
                            Dim TempTriangle As New ClassTriangle
                            TempTriangle.CornerIdx1 = CInt(TempValue1)
                            TempTriangle.CornerIdx2 = CInt(TempValue2)
                            TempTriangle.CornerIdx3 = CInt(TempValue3)
                            TempCurrentPiece.Triangles.Add(TempTriangle)
                        Else
                            If TempLine.Trim = "}" Then
                                TempIsReadingTriangles = False
                            End If
                        End If
                    End If
                    If TempLine.Contains("Triangles {") Then
                        TempIsReadingTriangles = True
                    End If
                    If TempIsReadingUVsCoords Then
                        If TempLine.Contains("(") And TempLine.Contains(")") Then
                            Dim TempLine1 As String = TempLine.Substring(TempLine.IndexOf("(") + 1)
                            TempLine1 = TempLine1.Substring(0, TempLine1.IndexOf(")")).Trim
                            ' Only the first and last tokens inside the brackets are used as u and
                            ' v, and each is converted from hex-float text to a Single.
                            Dim TempUVXAsHex As String = TempLine1.Substring(0, TempLine1.IndexOf(" ")).Trim
                            Dim TempUVYAsHex As String = TempLine1.Substring(TempLine1.LastIndexOf(" ")).Trim
                            TempCurrentUV.UVCoordsX.Add(MyLibs.Math.GetSingleFromHexFloat(TempUVXAsHex))
                            TempCurrentUV.UVCoordsY.Add(MyLibs.Math.GetSingleFromHexFloat(TempUVYAsHex))
                        Else
                            If TempLine.Trim = "}" Then
                                TempIsReadingUVsCoords = False
                            End If
                        End If
                    End If
                    If TempLine.Contains("Tag: ") Then
                        ' The tag is taken from between the first two double quotes. "_UV1" opens
                        ' a UV set named "UV1", and any other tag stops reading UV coordinates.
                        Dim TempProperty As String = TempLine.Substring(TempLine.IndexOf(""""c) + 1)
                        TempProperty = TempProperty.Substring(0, TempProperty.IndexOf(""""c))
                        If TempProperty.StartsWith("_UV") Then
                            ' A piece with several UV tags, such as _UV0 and _UV1, would otherwise
                            ' be added once for each tag.
                            If Pieces.Contains(TempCurrentPiece) = False Then
                                Pieces.Add(TempCurrentPiece)
                            End If
                            TempCurrentUV = New ClassUV
                            TempCurrentUV.UVName = TempProperty.Substring(1)
                            TempCurrentPiece.UVs.Add(TempCurrentUV)
                            TempIsReadingUVsCoords = True
                        Else
                            TempIsReadingUVsCoords = False
                        End If
                    End If
                End If
                TempLineIndex += 1
                ' Each time the counter passes 500, 500 is added to the shared progress value and
                ' the counter starts again from 0.
                If TempLineIndex > 500 Then
                    MyLibs.UI.IncreaseWorkProgressValue(500)
                    TempLineIndex = 0
                End If
                ' Cancellation is checked on every line, and a cancel clears Pieces so the caller
                ' never sees a half-parsed mesh.
                If MyLibs.UI.WorkCanceled Then
                    Pieces.Clear()
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            MyLibs.UI.ShowError("Could not decode file.")
            Pieces.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' The indices are positions in Pieces, not the pieces' Index values, and a position outside
    ''' the list throws. The total is a triangle count because GetUVImage advances progress once per
    ''' triangle.
    ''' </summary>
    Public Function GetWorkCount(TempPiecesIdx As List(Of Integer)) As Integer
        Dim TempWorkCount As Integer = 0
        For Each TempPieceIdx As Integer In TempPiecesIdx
            TempWorkCount += Pieces(TempPieceIdx).Triangles.Count
        Next
        Return TempWorkCount
    End Function

    ''' <summary>
    ''' The triangles are drawn at TempSize times the multiplier and then scaled down to TempSize,
    ''' which smooths the edges; 512x512 with the default of 2 is drawn at 1024x1024. TempUV is a
    ''' position in each selected piece's UVs list, so every selected piece needs at least TempUV +
    ''' 1 UV sets.
    ''' </summary>
    Public Function GetUVImage(TempPiecesIdx As List(Of Integer), TempUV As Integer, TempSize As Size, Optional TempQualityMultiplier As Single = 2, Optional TempLineWidth As Integer = -1) As Image
        Dim TempImage As Image = Nothing
        If TempLineWidth = -1 Then TempLineWidth = LineWidth
        'GRAPHICS
        Dim TempQualitySize As New Size(CInt(TempSize.Width * TempQualityMultiplier), CInt(TempSize.Height * TempQualityMultiplier))
        Dim TempBitmap As New Bitmap(TempQualitySize.Width, TempQualitySize.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim TempGraphics As Graphics = System.Drawing.Graphics.FromImage(TempBitmap)
        MyLibs.Graphics.SetGraphicsQuality(TempGraphics)
        TempGraphics.Clear(BackgroundColor)
        Dim TempBrush As New SolidBrush(FillColor)
        Dim TempPen As New Pen(LinesColor, TempLineWidth)
        For Each TempPieceIdx As Integer In TempPiecesIdx
            Dim TempTriangleIdx As Integer = 0
            Dim TempIndex As Integer = 0
            For TempIndex = 0 To Pieces(TempPieceIdx).Triangles.Count - 1
                ' Each UV value from 0 to 1 is scaled to pixels without flipping, so v=0 is at the
                ' top; u=0.25 at a width of 1024 becomes x=256.
                Dim TempX1 As Integer = CInt(Pieces(TempPieceIdx).UVs(TempUV).UVCoordsX.Item(Pieces(TempPieceIdx).Triangles.Item(TempIndex).CornerIdx1) * TempQualitySize.Width)
                Dim TempX2 As Integer = CInt(Pieces(TempPieceIdx).UVs(TempUV).UVCoordsX.Item(Pieces(TempPieceIdx).Triangles.Item(TempIndex).CornerIdx2) * TempQualitySize.Width)
                Dim TempX3 As Integer = CInt(Pieces(TempPieceIdx).UVs(TempUV).UVCoordsX.Item(Pieces(TempPieceIdx).Triangles.Item(TempIndex).CornerIdx3) * TempQualitySize.Width)
                Dim TempY1 As Integer = CInt(Pieces(TempPieceIdx).UVs(TempUV).UVCoordsY.Item(Pieces(TempPieceIdx).Triangles.Item(TempIndex).CornerIdx1) * TempQualitySize.Height)
                Dim TempY2 As Integer = CInt(Pieces(TempPieceIdx).UVs(TempUV).UVCoordsY.Item(Pieces(TempPieceIdx).Triangles.Item(TempIndex).CornerIdx2) * TempQualitySize.Height)
                Dim TempY3 As Integer = CInt(Pieces(TempPieceIdx).UVs(TempUV).UVCoordsY.Item(Pieces(TempPieceIdx).Triangles.Item(TempIndex).CornerIdx3) * TempQualitySize.Height)
                Dim TempPoints(2) As Point
                TempPoints(0) = New Point(TempX1, TempY1)
                TempPoints(1) = New Point(TempX2, TempY2)
                TempPoints(2) = New Point(TempX3, TempY3)
                ' The fill is drawn before the three edges so the outlines stay visible on top of
                ' it.
                TempGraphics.FillPolygon(TempBrush, TempPoints)
                TempGraphics.DrawLine(TempPen, New Point(TempX1, TempY1), New Point(TempX2, TempY2))
                TempGraphics.DrawLine(TempPen, New Point(TempX2, TempY2), New Point(TempX3, TempY3))
                TempGraphics.DrawLine(TempPen, New Point(TempX1, TempY1), New Point(TempX3, TempY3))
                TempTriangleIdx += 1
                ' The counter restarts for each piece, so a piece with 500 triangles or fewer
                ' reports no progress here.
                If TempTriangleIdx > 500 Then
                    MyLibs.UI.IncreaseWorkProgressValue(500)
                    TempTriangleIdx = 0
                End If
                If MyLibs.UI.WorkCanceled Then
                    ' On cancel, the drawing objects are released and a blank, transparent bitmap
                    ' of the requested size is returned instead of a partial drawing.
                    TempGraphics.Dispose() : TempGraphics = Nothing
                    TempBrush.Dispose() : TempPen.Dispose()
                    TempBitmap.Dispose() : TempBitmap = Nothing
                    TempImage = New Bitmap(TempSize.Width, TempSize.Height, Imaging.PixelFormat.Format32bppArgb)
                    Return TempImage
                End If
            Next
        Next
        TempGraphics.Dispose() : TempGraphics = Nothing
        TempBrush.Dispose() : TempPen.Dispose()
        Dim TempCorrectedBitmap As New Bitmap(TempSize.Width, TempSize.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim TempCorrectedGraphics As Graphics = System.Drawing.Graphics.FromImage(TempCorrectedBitmap)
        MyLibs.Graphics.SetGraphicsQuality(TempCorrectedGraphics)
        ' The whole high-quality bitmap is the source rectangle and the final bitmap is the
        ' destination, which produces the scale-down.
        TempCorrectedGraphics.DrawImage(TempBitmap, New Rectangle(0, 0, TempCorrectedBitmap.Width, TempCorrectedBitmap.Height), New Rectangle(0, 0, TempQualitySize.Width, TempQualitySize.Height), GraphicsUnit.Pixel)
        ' The returned image is a new copy, so disposing TempCorrectedBitmap below does not affect
        ' it.
        TempImage = New Bitmap(TempCorrectedBitmap)
        'DISPOSE
        TempCorrectedGraphics.Dispose() : TempCorrectedGraphics = Nothing
        TempCorrectedBitmap.Dispose() : TempCorrectedBitmap = Nothing
        TempBitmap.Dispose() : TempBitmap = Nothing
        Return TempImage
    End Function

    ''' <summary>
    ''' Each UV name is listed once, in the order it is first found across the pieces.
    ''' </summary>
    Public Function GetUVsNamesList() As List(Of String)
        Dim TempUVNamesList As New List(Of String)
        For Each TempPiece As ClassSCSPimPiece In Pieces
            For Each TempUV As ClassUV In TempPiece.UVs
                If TempUVNamesList.Contains(TempUV.UVName) = False Then
                    TempUVNamesList.Add(TempUV.UVName)
                End If
            Next
        Next
        Return TempUVNamesList
    End Function

    ''' <summary>
    ''' The list holds the piece objects, not their positions, and includes each piece that has a UV
    ''' set with exactly this name only once.
    ''' </summary>
    Public Function GetPiecesIndexesWithUVName(TempUVName As String) As List(Of ClassSCSPimPiece)
        Dim TempPiecesIndexes As New List(Of ClassSCSPimPiece)
        For Each TempPiece As ClassSCSPimPiece In Pieces
            For Each TempUV As ClassUV In TempPiece.UVs
                If TempUV.UVName = TempUVName Then
                    If TempPiecesIndexes.Contains(TempPiece) = False Then
                        TempPiecesIndexes.Add(TempPiece)
                    End If
                End If
            Next
        Next
        Return TempPiecesIndexes
    End Function

#End Region

End Class
