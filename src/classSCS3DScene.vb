' Hosts a WPF 3D viewport inside a Windows Forms ElementHost and turns mouse drags over it into
' object rotation, roll, camera zoom and camera panning. Initialise must run first: it builds the
' host, wires the mouse handlers, creates the camera and lights, and subscribes to the shared
' texture-changed event, which Dispose later removes. ShowScene rebuilds the viewport from the
' visible models, centres them by their combined extent and reapplies the stored rotation angles.
' Drag offsets are kept per mode between drags, so each new drag continues from where the previous
' one stopped instead of snapping back.
Imports WPFLibrary
Imports System.Windows.Input
Imports System.Windows.Media.Media3D
Public Class ClassSCS3DScene
    ''' <summary>
    ''' Which kind of drag is in progress; set on mouse down and read by DragEnded to decide which
    ''' offset to commit.
    ''' </summary>
    Private Enum EDragMode
        NoButton
        LeftButton
        RightButton
        RollLeftButton
        ZoomLeftButton
    End Enum
    Public Event MouseEntered()
    Public Event MouseLeft()
    Public MyControl As System.Windows.Forms.Integration.ElementHost
    Public WPFViewPort As WPFControl3D
    Public SCSModelFiles As New Dictionary(Of String, ClassSCSModelFile)
    Public SCSModels As New Dictionary(Of String, ClassSCS3DModel)
    Public PointLights As New Dictionary(Of String, PointLight)
    Public Camera As PerspectiveCamera = Nothing
    Private AmbientLight As AmbientLight = Nothing
    ''' <summary>
    ''' Percentage of full white for the ambient light; 25 gives 25 / 100 * 255 = 63.75 per channel,
    ''' which the conversion to Byte rounds to 64.
    ''' </summary>
    Private _AmbientLightStrength As Integer = 25
    Public Property AmbientLightStrength() As Integer
        Get
            Return _AmbientLightStrength
        End Get
        Set(ByVal TempValue As Integer)
            ' AmbientLight is only created by Initialise, so this setter needs Initialise to have
            ' run; the usable range is 0 to 100, since higher values push a channel past the 255 a
            ' Byte holds.
            _AmbientLightStrength = TempValue
            AmbientLight.Color = System.Windows.Media.Color.FromArgb(255, _AmbientLightStrength / 100 * 255, _AmbientLightStrength / 100 * 255, _AmbientLightStrength / 100 * 255)
        End Set
    End Property

    Public MyImage As System.Drawing.Image = Nothing
    Public Textures As New Dictionary(Of String, Class3DTexture)
    Private DragMode As EDragMode = EDragMode.NoButton
    Public RollEnabled As Boolean = False
    Public ZoomEnabled As Boolean = False

    Private Dragging As Boolean = False
    Private DragStartPosition As System.Windows.Point
    ''' <summary>
    ''' Each Offset is the pixel displacement committed at the end of the last drag in that mode;
    ''' each NewOffset is the displacement of the drag in progress, copied into its Offset by
    ''' DragEnded.
    ''' </summary>
    Private DragLeftOffset As New System.Windows.Point(0, 0)
    Private DragLeftNewOffset As New System.Windows.Point(0, 0)
    Private DragRollLeftOffset As New System.Windows.Point(0, 0)
    Private DragRollLeftNewOffset As New System.Windows.Point(0, 0)
    Private DragRightOffset As New System.Windows.Point(0, 0)
    Private DragRightNewOffset As New System.Windows.Point(0, 0)
    ''' <summary>
    ''' Last applied angles in degrees, reapplied by ShowScene after it rebuilds the objects; Zoom
    ''' is the camera Z that a Control drag starts from.
    ''' </summary>
    Public RotateX As Double = 0
    Public RotateY As Double = 0
    Public RollZ As Double = 0
    Public Zoom As Double = 0

    ''' <summary>
    ''' Class3DTexture raises a shared event, so any texture change rebuilds this scene with
    ''' centring on.
    ''' </summary>
    Private Sub TextureChanged(ByRef TempTexture As Class3DTexture)
        ShowScene()
    End Sub
    ''' <summary>
    ''' The right button wins when both are pressed, because it is checked last for both the mode
    ''' and the start position.
    ''' </summary>
    Private Sub ControlMouseDown_EventHandler(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs)
        If e.LeftButton = MouseButtonState.Pressed Then
            If RollEnabled Then
                DragMode = EDragMode.RollLeftButton
            ElseIf ZoomEnabled Then
                DragMode = EDragMode.ZoomLeftButton
                ' The current camera Z is captured so the zoom drag moves relative to it.
                Zoom = Camera.Position.Z
            Else
                DragMode = EDragMode.LeftButton
            End If
        End If
        If e.RightButton = MouseButtonState.Pressed Then
            DragMode = EDragMode.RightButton
        End If
        If (e.LeftButton = MouseButtonState.Pressed Or e.RightButton = MouseButtonState.Pressed) Then
            Dim MyPos As System.Windows.Point
            MyPos = e.GetPosition(sender)
            Dragging = True
            ' Adding the stored offset to the press point makes the first move continue the old
            ' angle: with DragLeftOffset (50, 0) and a press at (100, 100), the start becomes
            ' (150, 100), so moving to (100, 100) still gives 50 px, which is 10 degrees. Zoom
            ' drags store no offset and start from the press point.
            If e.LeftButton = MouseButtonState.Pressed Then
                If RollEnabled Then
                    DragStartPosition = New System.Windows.Point(MyPos.X + DragRollLeftOffset.X, MyPos.Y + DragRollLeftOffset.Y)
                ElseIf ZoomEnabled Then
                    DragStartPosition = New System.Windows.Point(MyPos.X, MyPos.Y)
                Else
                    DragStartPosition = New System.Windows.Point(MyPos.X + DragLeftOffset.X, MyPos.Y + DragLeftOffset.Y)
                End If
            End If
            If e.RightButton = MouseButtonState.Pressed Then
                DragStartPosition = New System.Windows.Point(MyPos.X + DragRightOffset.X, MyPos.Y + DragRightOffset.Y)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Converts the distance from DragStartPosition into angles and positions, so the view is set
    ''' absolutely for the whole drag rather than stepped per event.
    ''' </summary>
    Private Sub ControlMouseMove_EventHandler(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        Dim Diff As New System.Windows.Point(0, 0)
        Dim MyPos As System.Windows.Point
        MyPos = e.GetPosition(sender)
        If ((e.LeftButton = MouseButtonState.Pressed Or e.RightButton = MouseButtonState.Pressed) And Dragging) Then
            ' Five pixels make one degree, wrapped at 360: a 50 px drag gives 10, and a 1900 px
            ' drag gives 380 Mod 360 = 20. Diff.X grows as the mouse moves left, and Diff.Y grows
            ' as it moves up.
            Dim MyX As Integer = CInt(((DragStartPosition.X - MyPos.X) / 5) Mod 360)
            Dim MyY As Integer = CInt(((DragStartPosition.Y - MyPos.Y) / 5) Mod 360)
            Diff = New System.Windows.Point(MyX, MyY)
            ' Raw pixel displacement, not degrees; this is what is stored as the NewOffset and
            ' later added to the next press point.
            Dim TempX As Integer = (DragStartPosition.X - MyPos.X)
            Dim TempY As Integer = (DragStartPosition.Y - MyPos.Y)
            ' Roll and plain rotation record their displacement; a zoom drag records none, because
            ' it restarts from the captured camera Z each time.
            If e.LeftButton = MouseButtonState.Pressed Then
                If RollEnabled Then
                    DragRollLeftNewOffset = New System.Windows.Point(TempX, TempY)
                ElseIf ZoomEnabled Then
                Else
                    DragLeftNewOffset = New System.Windows.Point(TempX, TempY)
                End If
            End If
            If e.RightButton = MouseButtonState.Pressed Then
                DragRightNewOffset = New System.Windows.Point(TempX, TempY)
            End If
        End If
        If Not Dragging Then Exit Sub
        If e.LeftButton = MouseButtonState.Pressed Then
            If RollEnabled Then
                ' Roll keeps the stored vertical and horizontal angles and replaces only the roll,
                ' so the branches share state through RotateX, RotateY and RollZ.
                WPFViewPort.RotateAllObjects(RotateY, RotateX, -Diff.X)
                RollZ = -Diff.X
            ElseIf ZoomEnabled Then
                ' Dividing by 10 means 50 px of vertical drag (Diff.Y of 10) shifts Z by 1:
                ' dragging upward lowers Z from the captured value, and dragging downward raises
                ' it.
                MoveCamera(Camera.Position.X, Camera.Position.Y, Zoom - (Diff.Y / 10))
            Else
                ' Passes the vertical angle first and the negated horizontal angle second, keeping
                ' the last roll; the stored copies use the same signs so ShowScene can reapply
                ' them.
                WPFViewPort.RotateAllObjects(Diff.Y, -Diff.X, RollZ)
                RotateX = -Diff.X
                RotateY = Diff.Y
            End If
        End If
        If e.RightButton = MouseButtonState.Pressed Then
            ' Sets an absolute X and Y from the total drag: 125 px to the left gives Diff.X 25 and
            ' camera X -1, while the current Z is kept.
            MoveCamera(-Diff.X / 25, -Diff.Y / 25, Camera.Position.Z)
        End If
    End Sub
    Private Sub ControlMouseUp_EventHandler(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        DragEnded(sender, e)
    End Sub
    Private Sub ControlMouseEnter_EventHandler(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseEventArgs)
        RaiseEvent MouseEntered()
    End Sub
    ''' <summary>
    ''' Leaving the control ends the drag as a release would, so the offsets reached so far are
    ''' committed and moves are ignored until the next press.
    ''' </summary>
    Private Sub ControlMouseLeave_EventHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DragEnded(sender, e)
        RaiseEvent MouseLeft()
    End Sub
    Private Sub ControlMouseWheel_EventHandler(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseWheelEventArgs)
        ' A standard wheel notch of 120 moves the camera 0.6 along Z; Zoom is then updated to
        ' match the camera.
        MoveCamera(Camera.Position.X, Camera.Position.Y, Camera.Position.Z + (e.Delta / 200))
        Zoom = Camera.Position.Z
    End Sub
    Public Sub Initialise()
        MyImage = Nothing
        Textures = New Dictionary(Of String, Class3DTexture)
        MyControl = New System.Windows.Forms.Integration.ElementHost With {.Size = New System.Drawing.Size(700, 500), .BackColor = System.Drawing.Color.FromArgb(255, 150, 150, 150)}
        MyControl.Child = New WPFControl3D
        WPFViewPort = MyControl.Child
        ' Handlers are attached to the host's WPF container, so the positions they read are
        ' relative to that container.
        AddHandler MyControl.HostContainer.MouseDown, AddressOf ControlMouseDown_EventHandler
        AddHandler MyControl.HostContainer.MouseMove, AddressOf ControlMouseMove_EventHandler
        AddHandler MyControl.HostContainer.MouseUp, AddressOf ControlMouseUp_EventHandler
        AddHandler MyControl.HostContainer.MouseEnter, AddressOf ControlMouseEnter_EventHandler
        AddHandler MyControl.HostContainer.MouseLeave, AddressOf ControlMouseLeave_EventHandler
        AddHandler MyControl.HostContainer.MouseWheel, AddressOf ControlMouseWheel_EventHandler
        Camera = New PerspectiveCamera()
        SetCamera()
        WPFViewPort.MyViewport3D.Camera = Camera
        Zoom = Camera.Position.Z
        ' Built from the current strength, 25 by default, with the same percentage mapping as the
        ' property.
        AmbientLight = New AmbientLight(System.Windows.Media.Color.FromArgb(255, AmbientLightStrength / 100 * 255, AmbientLightStrength / 100 * 255, AmbientLightStrength / 100 * 255))
        WPFViewPort.MyModel3DGroup.Children.Add(AmbientLight)
        ' This light goes straight into the viewport's model group and is not stored in
        ' PointLights, which is cleared below.
        Dim NewPointLight As New PointLight
        NewPointLight.Color = System.Windows.Media.Color.FromArgb(255, 200, 200, 200)
        NewPointLight.Position = New Point3D(-5, -5, 5)
        WPFViewPort.MyModel3DGroup.Children.Add(NewPointLight)
        PointLights.Clear()
        SCSModels.Clear()
        SCSModelFiles.Clear()
        ' Shared event: every texture change from any source triggers ShowScene here until Dispose
        ' removes the handler.
        AddHandler Class3DTexture.TextureChanged, AddressOf Me.TextureChanged
    End Sub
    Private Sub SetCamera()
        With Camera
            ' The camera sits 8.75 units from the origin on the negative Z side, looking along +Z
            ' toward it with a 60 degree field of view; ResetView reuses this.
            .Position = New Point3D(0, 0, -8.75)
            .LookDirection = New Vector3D(0, 0, 5)
            .FieldOfView = 60
        End With
    End Sub
    Public Sub Dispose()
        ' Removing the shared handler first stops texture events from reaching this scene once its
        ' viewport is gone.
        RemoveHandler Class3DTexture.TextureChanged, AddressOf Me.TextureChanged
        For Each Pair As KeyValuePair(Of String, Class3DTexture) In Textures
            Pair.Value.Dispose()
        Next
        WPFViewPort = Nothing
        MyControl.Dispose()
        MyControl = Nothing
    End Sub
    Public Sub ShowScene(Optional TempCenter As Boolean = True)
        If Not WPFViewPort Is Nothing Then
            WPFViewPort.ClearObjects()
            Dim OffSet As Point3D
            ' Without centring, the offset stays at the Point3D default of (0, 0, 0).
            If TempCenter Then OffSet = GetCenterOffsets()
            For Each Model As KeyValuePair(Of String, ClassSCS3DModel) In SCSModels
                With Model.Value
                    ' Only visible models are added, and each receives the same offset, so their
                    ' relative placement is kept.
                    If .Visible Then
                        .SetModel(OffSet)
                        WPFViewPort.AddModel(.MyGeometryModel)
                    End If
                End With
            Next
            WPFViewPort.ShowScene()
            ' The objects are new after ClearObjects, so the stored angles are applied again to
            ' keep the current view.
            WPFViewPort.RotateAllObjects(RotateY, RotateX, RollZ)
        End If
    End Sub
    ''' <summary>
    ''' Sets an absolute position; LookDirection is untouched, so the camera keeps facing +Z.
    ''' </summary>
    Public Sub MoveCamera(ByVal TempX As Double, ByVal TempY As Double, ByVal TempZ As Double)
        Camera.Position = New Point3D(TempX, TempY, TempZ)
    End Sub
    Public Sub RandomizeBaseColor()
        For Each Pair As KeyValuePair(Of String, ClassSCS3DModel) In SCSModels
            Pair.Value.RandomizeBaseColor()
        Next
    End Sub
    ''' <summary>
    ''' Alt selects roll and Control selects zoom for the next left drag; if both are held, roll
    ''' wins in the mouse-down handler.
    ''' </summary>
    Public Sub ProcessKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.Alt Then
            RollEnabled = True
        End If
        If e.Control Then
            ZoomEnabled = True
        End If
    End Sub
    ''' <summary>
    ''' Each mode is cleared only when its modifier is no longer held at key-up.
    ''' </summary>
    Public Sub ProcessKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.Alt = False Then
            RollEnabled = False
        End If
        If e.Control = False Then
            ZoomEnabled = False
        End If
    End Sub
    Public Sub ResetView()
        ' The new-offset fields are cleared too, so a release without movement keeps the reset.
        ' The stored angles apply at the next ShowScene.
        DragLeftOffset = New System.Windows.Point(0, 0)
        DragRightOffset = New System.Windows.Point(0, 0)
        DragRollLeftOffset = New System.Windows.Point(0, 0)
        DragLeftNewOffset = New System.Windows.Point(0, 0)
        DragRightNewOffset = New System.Windows.Point(0, 0)
        DragRollLeftNewOffset = New System.Windows.Point(0, 0)
        RotateX = 0
        RotateY = 0
        RollZ = 0
        Zoom = 0
        ' SetCamera also returns the camera to its start position, undoing pans and zooms.
        SetCamera()
    End Sub
    ''' <summary>
    ''' Makes SCSModels hold exactly the keys of TempModels; a key that is already present keeps its
    ''' existing model even if TempModels holds another object under it.
    ''' </summary>
    Public Sub AddNewRemoveOldModels(ByVal TempModels As Dictionary(Of String, ClassSCS3DModel))
        For Each Model As KeyValuePair(Of String, ClassSCS3DModel) In TempModels
            If SCSModels.ContainsKey(Model.Key) = False Then SCSModels.Add(Model.Key, Model.Value)
        Next
        ' Keys are collected first because removing from a Dictionary while enumerating it throws.
        Dim DelList As New List(Of String)
        For Each Model As KeyValuePair(Of String, ClassSCS3DModel) In SCSModels
            If TempModels.ContainsKey(Model.Key) = False Then DelList.Add(Model.Key)
        Next
        For Each DelItem As String In DelList
            SCSModels.Remove(DelItem)
        Next
    End Sub
    ''' <summary>
    ''' Textures.Item throws KeyNotFoundException for an unknown name before any model changes; the
    ''' texture is looked up for every model, so it is removed from the dictionary only afterwards.
    ''' </summary>
    Public Sub RemoveTexture(ByVal TempTextureName As String)
        For Each Model As KeyValuePair(Of String, ClassSCS3DModel) In SCSModels
            With Model.Value
                .RemoveTexture(Textures.Item(TempTextureName))
            End With
        Next
        Textures.Remove(TempTextureName)
    End Sub
    ''' <summary>
    ''' Commits the in-progress displacement for the finished mode so the next drag continues from
    ''' it; a zoom drag instead switches zoom off, so the next left drag rotates unless Control is
    ''' pressed again.
    ''' </summary>
    Private Sub DragEnded(ByVal sender As Object, ByVal e As EventArgs)
        If Dragging Then
            Select Case DragMode
                Case EDragMode.LeftButton
                    DragLeftOffset = DragLeftNewOffset
                Case EDragMode.RightButton
                    DragRightOffset = DragRightNewOffset
                Case EDragMode.RollLeftButton
                    DragRollLeftOffset = DragRollLeftNewOffset
                Case EDragMode.ZoomLeftButton
                    ZoomEnabled = False
            End Select
            DragMode = EDragMode.NoButton
            Dragging = False
        End If
    End Sub
    ''' <summary>
    ''' Returns the negated centre of all visible model positions, so adding it to each position
    ''' moves that centre to the origin.
    ''' </summary>
    Private Function GetCenterOffsets(Optional ByVal TempMeasureByNumberOfPoints As Boolean = False) As Point3D
        Dim Result As New Point3D(0, 0, 0)
        ' In mean mode the centre is the average of all points, so densely sampled areas pull it
        ' toward them; ShowScene uses the default bounding-box mode.
        If TempMeasureByNumberOfPoints Then
            Dim TotalPoints As UInt32 = 0
            Dim TotalX As Double = 0
            Dim TotalY As Double = 0
            Dim TotalZ As Double = 0
            For Each Model As KeyValuePair(Of String, ClassSCS3DModel) In SCSModels
                Dim CurModel As ClassSCS3DModel = Model.Value
                If CurModel.Visible Then
                    TotalPoints += CurModel.Piece.GetStream(ClassSCSPimFileDataStream.EStreamTag.Positions).Positions.Count
                    For Each MyPosition As Point3D In CurModel.Piece.GetStream(ClassSCSPimFileDataStream.EStreamTag.Positions).Positions
                        TotalX += MyPosition.X
                        TotalY += MyPosition.Y
                        TotalZ += MyPosition.Z
                    Next
                End If
            Next
            ' With no visible points the result stays (0, 0, 0).
            If TotalPoints > 0 Then
                Result = New Point3D(-TotalX / TotalPoints, -TotalY / TotalPoints, -TotalZ / TotalPoints)
            End If
        Else
            Dim MinX As Double = 0
            Dim MaxX As Double = 0
            Dim MinY As Double = 0
            Dim MaxY As Double = 0
            Dim MinZ As Double = 0
            Dim MaxZ As Double = 0
            ' FirstPoint seeds min and max from the first position, so they are not biased toward
            ' the starting values of 0.
            Dim FirstPoint As Boolean = False
            For Each Model As KeyValuePair(Of String, ClassSCS3DModel) In SCSModels
                Dim CurModel As ClassSCS3DModel = Model.Value
                If CurModel.Visible Then
                    For Each MyPosition As Point3D In CurModel.Piece.GetStream(ClassSCSPimFileDataStream.EStreamTag.Positions).Positions
                        If Not FirstPoint Then
                            FirstPoint = True
                            MinX = MyPosition.X
                            MaxX = MyPosition.X
                            MinY = MyPosition.Y
                            MaxY = MyPosition.Y
                            MinZ = MyPosition.Z
                            MaxZ = MyPosition.Z
                        Else
                            If MyPosition.X < MinX Then MinX = MyPosition.X
                            If MyPosition.X > MaxX Then MaxX = MyPosition.X
                            If MyPosition.Y < MinY Then MinY = MyPosition.Y
                            If MyPosition.Y > MaxY Then MaxY = MyPosition.Y
                            If MyPosition.Z < MinZ Then MinZ = MyPosition.Z
                            If MyPosition.Z > MaxZ Then MaxZ = MyPosition.Z
                        End If
                    Next
                End If
            Next
            ' Takes the midpoint of the box on each axis: X from -2 to 6 centres at 2 and gives
            ' -2. With no visible points all bounds stay 0 and the offset is zero.
            Result = New Point3D(-((MaxX + MinX) / 2), -((MaxY + MinY) / 2), -((MaxZ + MinZ) / 2))
        End If
        Return Result
    End Function
End Class
