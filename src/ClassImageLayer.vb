' Scales one source image by Scale and places it relative to the center of a parent canvas.
' Location is the offset of the layer's center from the parent's center, and the size and
' rectangle properties derive from Location and Scale. Dragging is a two-step protocol.
' StartDragging saves the starting Location, the parent's on-screen size and a scaled mouse start
' point. Each later Drag recomputes Location from those saved values.
Imports System.Drawing.Imaging

Public Class ClassImageLayer

    Public Name As String = "", Location As New Point(0, 0), Scale As Single = 1.0
    Private MyDragStartLocation As New Point, LayerOriginalLocation As New Point, ParentActualSize As New Size

    Private _InputImage As Image

#Region " - - - - - Properties - - - - - "

    Public WriteOnly Property InputImage As Image
        Set
            _InputImage = Value
        End Set
    End Property

    Public ReadOnly Property OutputImage As Image
        Get
            Return GetOutputImage()
        End Get
    End Property

    Public ReadOnly Property OutputSize As Size
        Get
            Return New Size(CInt(_InputImage.Width * Scale), CInt(_InputImage.Height * Scale))
        End Get
    End Property

    Public ReadOnly Property CenteredLocation(TempParentSize As Size) As Point
        Get
            ' Converts the center-relative Location to a top-left point. For example, a parent of
            ' 800x600, a layer of 200x100 and a Location of (10,-20) give (400+10-100, 300-20-50)
            ' = (310,230).
            Return New Point(TempParentSize.Width / 2 + Location.X - OutputSize.Width / 2, TempParentSize.Height / 2 + Location.Y - OutputSize.Height / 2)
        End Get
    End Property

    Public ReadOnly Property AbsoluteLocation(TempParentSize As Size) As Rectangle
        Get
            Return New Rectangle(CenteredLocation(TempParentSize).X, CenteredLocation(TempParentSize).Y, OutputSize.Width, OutputSize.Height)
        End Get
    End Property

    Public ReadOnly Property DraggingLocation(TempOriginalLocation As Point, TempMouseLocation As Point, TempDragStartLocation As Point) As Point
        Get
            ' The factor is 840 divided by the parent's actual width, so with an actual width of
            ' 420, each screen pixel of mouse travel moves the layer by 2.
            Dim TempLocationFactor As Single = CType(1 / (ParentActualSize.Width / 840), Single)
            Return New Point(TempOriginalLocation.X + TempMouseLocation.X * TempLocationFactor - TempDragStartLocation.X, TempOriginalLocation.Y + TempMouseLocation.Y * TempLocationFactor - TempDragStartLocation.Y)
        End Get
    End Property

#End Region '    Properties -------------------------------------------------------------------

#Region " - - - - - Subs and Functions - - - - - "

    Public Sub StartDragging(TempParentSize As Size, TempActualSize As Size, TempMouseLocation As Point)
        ParentActualSize = TempActualSize
        LayerOriginalLocation = New Point(Location.X, Location.Y)
        ' This factor maps screen coordinates to parent coordinates. The center terms below
        ' cancel, so the stored start point is the mouse position times this factor, rounded.
        Dim TempLocationFactor As Single = CType(1 / (TempActualSize.Width / TempParentSize.Width), Single)
        Dim TempTopLeft As Rectangle = AbsoluteLocation(TempParentSize)
        Dim TempCenterOfLayer As New Point(TempTopLeft.X + OutputSize.Width / 2, TempTopLeft.Y + OutputSize.Height / 2)
        MyDragStartLocation = New Point(CInt(TempCenterOfLayer.X - (TempCenterOfLayer.X - TempMouseLocation.X * TempLocationFactor)), CInt(TempCenterOfLayer.Y - (TempCenterOfLayer.Y - TempMouseLocation.Y * TempLocationFactor)))
    End Sub

    Public Sub Drag(TempMouseLocation As Point)
        ' Example with a parent width of 840 and an actual width of 420 (factor 2): a starting
        ' mouse position of (100,50) is stored as (200,100), and moving to (110,50) sets Location
        ' to the original plus (20,0).
        Location = DraggingLocation(LayerOriginalLocation, TempMouseLocation, MyDragStartLocation)
    End Sub

#End Region '    Subs and Functions -----------------------------------------------------------

    Private Function GetOutputImage() As Image
        Dim TempBitmap As Image = New Bitmap(OutputSize.Width, OutputSize.Height, PixelFormat.Format32bppArgb)
        Using TempGraphics = System.Drawing.Graphics.FromImage(TempBitmap)
            MyLibs.Graphics.SetGraphicsQuality(TempGraphics)
            TempGraphics.DrawImage(_InputImage, 0, 0, OutputSize.Width, OutputSize.Height)
        End Using
        ' Returns a clone and disposes the drawing bitmap, so the caller owns the returned image
        ' and should dispose it.
        Dim TempImage As Image = CType(TempBitmap.Clone, Image)
        TempBitmap.Dispose()

        Return TempImage
    End Function

End Class
