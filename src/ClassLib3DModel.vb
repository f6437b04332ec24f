''' <summary>
''' Renders the UV layout of one or more models into an image by walking each model's triangle index
''' list three indices at a time, scaling each corner's selected UV coordinate onto an enlarged
''' canvas, filling and outlining the triangle, then shrinking the canvas to the requested size. The
''' colour and default line width fields are read at render time, so changing them affects the next
''' call. Progress goes to UI in batches, and cancellation is checked after every triangle.
''' </summary>
Public Class ClassLib3DModel

    Public LineWidth As Integer = 1
    Public BackgroundColor As Color = Color.FromArgb(100, 100, 100, 100)
    Public LinesColor As Color = Color.FromArgb(255, 0, 0, 0)
    Public FillColor As Color = Color.FromArgb(150, 255, 255, 255)

    'Renderers
    Public Function GetUVImage(TempModels As List(Of ClassSCS3DModel), TempSize As Drawing.Size, Optional TempQualityMultiplier As Single = 2.0, Optional TempLineWidth As Integer = -1) As Image
        Dim TempImage As Image = Nothing

        ' A value of -1 means "use the LineWidth field".
        If TempLineWidth = -1 Then TempLineWidth = LineWidth

        ' The canvas is supersampled, e.g. 512x512 with multiplier 2.0 gives 1024x1024, and the
        ' final DrawImage shrinks it back to smooth the edges; CInt rounds fractional sizes.
        Dim LocalSize As New Drawing.Size(CInt(TempSize.Width * TempQualityMultiplier), CInt(TempSize.Height * TempQualityMultiplier))
        Dim BitmapUV As New Bitmap(LocalSize.Width, LocalSize.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim GraphicsUV As Drawing.Graphics = Drawing.Graphics.FromImage(BitmapUV)
        MyLibs.Graphics.SetGraphicsQuality(GraphicsUV)

        GraphicsUV.Clear(BackgroundColor)
        Dim UVFillBrush As New SolidBrush(FillColor)
        Dim UVLinesPen As New Pen(LinesColor, TempLineWidth)
        For Each TempModel In TempModels
            Dim IterationsPrev As Integer = 0
            Dim IterationsCurrent As Integer = 0
            ' Each run of three consecutive entries is one triangle's vertex indices, so the count
            ' is expected to be a multiple of three.
            For TempIndex = 0 To TempModel.Piece.Triangles.Triangles.Count - 1 Step 3
                ' UV values in 0..1 map to 0..canvas size, e.g. U 0.25 on a 1024-wide canvas gives
                ' x 256; Y is not flipped, so V 0 is the top row.
                Dim P1x As Integer = TempModel.SelectedUVs(TempModel.Piece.Triangles.Triangles(TempIndex)).X * LocalSize.Width
                Dim P2x As Integer = TempModel.SelectedUVs(TempModel.Piece.Triangles.Triangles(TempIndex + 1)).X * LocalSize.Width
                Dim P3x As Integer = TempModel.SelectedUVs(TempModel.Piece.Triangles.Triangles(TempIndex + 2)).X * LocalSize.Width
                Dim P1y As Integer = TempModel.SelectedUVs(TempModel.Piece.Triangles.Triangles(TempIndex)).Y * LocalSize.Height
                Dim P2y As Integer = TempModel.SelectedUVs(TempModel.Piece.Triangles.Triangles(TempIndex + 1)).Y * LocalSize.Height
                Dim P3y As Integer = TempModel.SelectedUVs(TempModel.Piece.Triangles.Triangles(TempIndex + 2)).Y * LocalSize.Height

                GraphicsUV.FillPolygon(UVFillBrush, {New Drawing.Point(P1x, P1y), New Drawing.Point(P2x, P2y), New Drawing.Point(P3x, P3y)})
                GraphicsUV.DrawLine(UVLinesPen, New Drawing.Point(P1x, P1y), New Drawing.Point(P2x, P2y))
                GraphicsUV.DrawLine(UVLinesPen, New Drawing.Point(P2x, P2y), New Drawing.Point(P3x, P3y))
                GraphicsUV.DrawLine(UVLinesPen, New Drawing.Point(P3x, P3y), New Drawing.Point(P1x, P1y))

                ' The counter is reported only after it passes 500, so each report of 500 covers
                ' 501 triangles.
                IterationsCurrent += 1
                If IterationsCurrent > 500 Then
                    UI.IncreaseWorkProgressValue(500)
                    IterationsCurrent = 0
                End If
                ' On cancel every drawing object is released and a blank transparent image of the
                ' requested size is returned instead of a partial render.
                If UI.WorkCanceled Then
                    GraphicsUV.Dispose() : GraphicsUV = Nothing
                    UVFillBrush.Dispose() : UVLinesPen.Dispose()
                    BitmapUV.Dispose() : BitmapUV = Nothing
                    TempImage = New Bitmap(TempSize.Width, TempSize.Height, Imaging.PixelFormat.Format32bppArgb)
                    Return TempImage
                End If
            Next
        Next
        GraphicsUV.Dispose() : GraphicsUV = Nothing
        UVFillBrush.Dispose() : UVLinesPen.Dispose()
        Dim TempBitmap As New Bitmap(TempSize.Width, TempSize.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim TempGraphics As Drawing.Graphics = Drawing.Graphics.FromImage(TempBitmap)
        MyLibs.Graphics.SetGraphicsQuality(TempGraphics)
        ' Scales the whole supersampled canvas down into the target rectangle using the quality
        ' settings applied above.
        TempGraphics.DrawImage(BitmapUV, New Drawing.Rectangle(0, 0, TempBitmap.Width, TempBitmap.Height), New Drawing.Rectangle(0, 0, LocalSize.Width, LocalSize.Height), GraphicsUnit.Pixel)
        ' A copy is returned so the working bitmap and its Graphics can be disposed here.
        TempImage = New Bitmap(TempBitmap)
        TempGraphics.Dispose() : TempGraphics = Nothing
        TempBitmap.Dispose() : TempBitmap = Nothing
        BitmapUV.Dispose() : BitmapUV = Nothing

        Return TempImage
    End Function

End Class
