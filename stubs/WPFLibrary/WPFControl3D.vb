' Stand-in for an outside library that no package registry serves here, written from its callers
' in src/ (classSCS3DScene, used by FModelViewer). It needs WPF, which does not run under Mono.
Imports System.Windows.Controls
Imports System.Windows.Media.Media3D
Namespace WPFLibrary
    ''' <summary>
    ''' A WPF control showing MyModel3DGroup in MyViewport3D. The caller sets the viewport's camera
    ''' and puts its lights into the group; the models it adds are the "objects".
    ''' </summary>
    Public Class WPFControl3D
        Inherits UserControl

        Public MyViewport3D As New Viewport3D
        Public MyModel3DGroup As New Model3DGroup

        Public Sub New()
            Content = MyViewport3D
        End Sub

        ''' <summary>
        ''' Removes the models added by AddModel. The lights stay, since the caller adds them only
        ''' once and clears the objects before every redraw.
        ''' </summary>
        Public Sub ClearObjects()
            For Each TempModel As Model3D In MyModel3DGroup.Children.Where(Function(M) Not TypeOf M Is Light).ToList
                MyModel3DGroup.Children.Remove(TempModel)
            Next
        End Sub

        Public Sub AddModel(ByVal TempModel As Model3D)
            MyModel3DGroup.Children.Add(TempModel)
        End Sub

        ''' <summary>
        ''' Puts the group into the viewport as the content of its one visual.
        ''' </summary>
        Public Sub ShowScene()
            MyViewport3D.Children.Clear()
            MyViewport3D.Children.Add(New ModelVisual3D With {.Content = MyModel3DGroup})
        End Sub

        ''' <summary>
        ''' Turns the whole group by the angles in degrees around the X, then Y, then Z axis,
        ''' replacing the previous rotation.
        ''' </summary>
        Public Sub RotateAllObjects(ByVal TempX As Double, ByVal TempY As Double, ByVal TempZ As Double)
            Dim TempRotation As New Transform3DGroup
            TempRotation.Children.Add(New RotateTransform3D(New AxisAngleRotation3D(New Vector3D(1, 0, 0), TempX)))
            TempRotation.Children.Add(New RotateTransform3D(New AxisAngleRotation3D(New Vector3D(0, 1, 0), TempY)))
            TempRotation.Children.Add(New RotateTransform3D(New AxisAngleRotation3D(New Vector3D(0, 0, 1), TempZ)))
            MyModel3DGroup.Transform = TempRotation
        End Sub
    End Class
End Namespace
