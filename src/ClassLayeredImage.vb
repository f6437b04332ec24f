''' <summary>
''' Draws an ordered list of image layers onto a canvas of OutputSize and answers hit tests and name
''' lookups against those layers. Layers are drawn in list order, so later layers cover earlier
''' ones. GetLayerAtLocation keeps the last hit, so it reports the topmost layer at a point.
''' </summary>
Public Class ClassLayeredImage

    Public Name As String = "", OutputSize As New Size, Layers As New List(Of ClassImageLayer)

#Region " - - - - - Properties - - - - - "

    Public ReadOnly Property OutputImage As Image
        Get
            Return GetOutputImage()
        End Get
    End Property

#End Region '    Properties -------------------------------------------------------------------

#Region " - - - - - Subs and Functions - - - - - "

    Public Function GetLayerAtLocation(TempLocation As Point, Optional TempScaleX As Single = 1.0, Optional TempScaleY As Single = 1.0, Optional TempExcludeLayers As List(Of ClassImageLayer) = Nothing) As ClassImageLayer
        Dim TempLayerAtLocation As ClassImageLayer = Nothing
        ' Passing a list of layers to exclude lets a caller find the next layer below one already
        ' found.
        If TempExcludeLayers Is Nothing Then
            TempExcludeLayers = New List(Of ClassImageLayer)
        End If
        For Each TempImageLayer As ClassImageLayer In Layers
            Dim TempAbsoluteLocation As Rectangle = TempImageLayer.AbsoluteLocation(OutputSize)
            ' Both edges are inclusive, and the scale factors stretch only the width and height
            ' from the unscaled top-left. For example, a layer at X 310 with width 200 and
            ' TempScaleX 0.5 matches X from 310 to 410.
            If TempLocation.X >= TempAbsoluteLocation.X And TempLocation.X <= TempAbsoluteLocation.X + TempAbsoluteLocation.Width * TempScaleX AndAlso
                TempLocation.Y >= TempAbsoluteLocation.Y And TempLocation.Y <= TempAbsoluteLocation.Y + TempAbsoluteLocation.Height * TempScaleY Then
                If Not TempExcludeLayers.Contains(TempImageLayer) Then
                    TempLayerAtLocation = TempImageLayer
                End If
            End If
        Next

        Return TempLayerAtLocation
    End Function

    Public Function GetLayerByName(TempName As String) As ClassImageLayer
        Dim TempLayerByName As ClassImageLayer = Nothing
        For Each TempImageLayer As ClassImageLayer In Layers
            ' The comparison ignores case. With duplicate names the last one in Layers wins, and
            ' no match returns Nothing.
            If TempImageLayer.Name.ToLower = TempName.ToLower Then
                TempLayerByName = TempImageLayer
            End If
        Next

        Return TempLayerByName
    End Function

#End Region '    Subs and Functions -----------------------------------------------------------

    Private Function GetOutputImage() As Image
        Dim TempBitmap As New Bitmap(OutputSize.Width, OutputSize.Height, Imaging.PixelFormat.Format32bppArgb)
        For Each TempLayer As ClassImageLayer In Layers
            Using TempGraphics = System.Drawing.Graphics.FromImage(TempBitmap)
                MyLibs.Graphics.SetGraphicsQuality(TempGraphics)
                ' Each layer image is a new bitmap owned here, so it is disposed right after
                ' drawing.
                Using TempLayerImage As Image = TempLayer.OutputImage
                    TempGraphics.DrawImage(TempLayerImage, TempLayer.CenteredLocation(OutputSize).X, TempLayer.CenteredLocation(OutputSize).Y, TempLayer.OutputSize.Width, TempLayer.OutputSize.Height)
                End Using
            End Using
        Next
        Dim TempImage As Image = CType(TempBitmap.Clone, Image)
        TempBitmap.Dispose()

        Return TempImage
    End Function

End Class
