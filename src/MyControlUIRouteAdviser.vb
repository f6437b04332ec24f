''' <summary>
''' Lets the user drag the route advisor image within an 840×560 layered composite shown in
''' PicCabView, then save its position. Load adds a movable Advisor layer at the stored location,
''' then a Border layer. Mouse down hit-tests in composite coordinates and starts a drag, mouse move
''' re-renders, and mouse up or leave ends the drag. The labels and BSave both use
''' GetAbsoluteLocation to turn the center-relative offset into game coordinates.
''' </summary>
Public Class MyControlUIRouteAdviser
    Dim MyLayers As New ClassLayeredImage With {.OutputSize = New Size(840, 560)}
    Dim RouteAdvisorLayer As ClassImageLayer = Nothing
    Dim ActualSize As New Size(840, 560)
    Dim DragLayer As ClassImageLayer = Nothing
    Dim LastSelectedLayer As ClassImageLayer = Nothing

    Private Sub ShowLayerInfo(TempLayer As ClassImageLayer)
        If TempLayer IsNot Nothing Then
            LLayerName.Text = TempLayer.Name
            LLayerName.Refresh()
            LLocation.Text = "Location from center: " & TempLayer.Location.ToString
            LLocation.Refresh()
            LAbsolute.Text = "Game location: " & GetAbsoluteLocation.ToString
            LAbsolute.Refresh()
        End If
    End Sub

    Private Function GetAbsoluteLocation() As Point
        ' Maps the offset from the 490×360 rectangle centered on the origin into the 1241×922
        ' rectangle.
        Dim TempPoint As New Point(MyLibs.Math.GetNewPointInNewRegionFromOldPointInOldRegion(RouteAdvisorLayer.Location, New Rectangle(-245, -180, 490, 360), New Rectangle(-173, -181, 1241, 922)))
        ' Flips Y as 555 minus the mapped Y, so a mapped Y of 100 becomes 455.
        GetAbsoluteLocation = New Point(TempPoint.X, 595 - TempPoint.Y - 40)
    End Function

    Private Sub MyControlUI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LLocation.Text = ""
        LAbsolute.Text = ""

        RouteAdvisorLayer = New ClassImageLayer With {.Name = "Advisor", .InputImage = My.Resources.RouteAdvisorLayer, .Location = MyData.Mods.UI.RouteAdviserLocation}
        MyLayers.Layers.Add(RouteAdvisorLayer)
        MyLayers.Layers.Add(New ClassImageLayer With {.Name = "Border", .InputImage = My.Resources.RouteAdvisorBorderLayer})

        PicCabView.Image = MyLayers.OutputImage

        ShowLayerInfo(RouteAdvisorLayer)
    End Sub

    Private Sub PicCabView_MouseDown(sender As Object, e As MouseEventArgs) Handles PicCabView.MouseDown
        If DragLayer Is Nothing And e.Button = MouseButtons.Left Then
            ' Ratio of composite width to displayed width, for example 840 / 420 = 2, so a click
            ' at X 100 hit-tests at composite X 200; the reciprocals are passed as display scales.
            Dim UnscaleX As Single = 1 / (PicCabView.Width / 840)
            Dim UnscaleY As Single = 1 / (PicCabView.Height / 560)
            Dim TempLayer As ClassImageLayer = MyLayers.GetLayerAtLocation(New Point(e.X * UnscaleX, e.Y * UnscaleY), 1 / UnscaleX, 1 / UnscaleY, {MyLayers.GetLayerByName("Border")}.ToList)
            If TempLayer IsNot Nothing Then
                LastSelectedLayer = TempLayer
                DragLayer = TempLayer
                DragLayer.StartDragging(ActualSize, PicCabView.Size, e.Location)
                ShowLayerInfo(DragLayer)
            Else
                LLayerName.Text = ""
            End If
        End If
    End Sub

    Private Sub PicCabView_MouseMove(sender As Object, e As MouseEventArgs) Handles PicCabView.MouseMove
        If DragLayer IsNot Nothing And e.Button = MouseButtons.Left Then
            DragLayer.Drag(e.Location)
            ' The new render is assigned before the old one is disposed, so the PictureBox never
            ' holds a disposed image.
            Dim OldImage As Image = PicCabView.Image
            PicCabView.Image = MyLayers.OutputImage
            If OldImage IsNot Nothing Then OldImage.Dispose()
            PicCabView.Refresh()
            ShowLayerInfo(DragLayer)
        End If
    End Sub

    Private Sub PicCabView_MouseUp(sender As Object, e As MouseEventArgs) Handles PicCabView.MouseUp
        DragLayer = Nothing
    End Sub

    Private Sub PicCabView_MouseLeave(sender As Object, e As EventArgs) Handles PicCabView.MouseLeave
        ' Leaving the picture also ends the drag, so dragging resumes only after a new left press.
        DragLayer = Nothing
    End Sub

    Private Sub BSave_Click(sender As Object, e As EventArgs) Handles BSave.Click
        Me.Enabled = False

        Dim TempAbsoluteLocation As Point = GetAbsoluteLocation()

        ' Both forms are stored; Load reads back the center-relative one to place the layer.
        MyData.Mods.UI.RouteAdviserAbsoluteLocation = TempAbsoluteLocation
        MyData.Mods.UI.RouteAdviserLocation = RouteAdvisorLayer.Location
        MyCode.Main.Mods.UI.Save()

        MsgBox("Saved.")

        Me.Enabled = True
    End Sub
End Class
