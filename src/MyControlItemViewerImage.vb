''' <summary>
''' Shows an in-memory image in PicImage with a zoom-to-fit toggle whose state is kept under its own
''' config key. ShowData stores a clone, so this control owns and disposes its copy while the caller
''' keeps the original. Loading is set in the constructor and cleared at the end of ShowData; until
''' then the config is not written and FlowImage_SizeChanged does not resize.
''' </summary>
Public Class MyControlItemViewerImage
    '####################################################################################################################
    Private Loading As Boolean
    '####################################################################################################################
    Public Sub ShowData(ByRef TempImage As Image)
        'Show Form
        Dim OldImage As Image = Me.PicImage.Image
        ' The clone lets the previous image be disposed here, and the current one on control
        ' disposal, without touching the caller's image.
        Me.PicImage.Image = CType(TempImage.Clone, Image)
        If OldImage IsNot Nothing Then OldImage.Dispose()

        Me.ChZoomFit.Checked = CBool(MyData.Config.GetData("MyControlItemViewerImage.ZoomToFit", "True"))
        ChZoomFit_CheckedChanged(Nothing, Nothing)

        Loading = False
    End Sub

    Public Sub New(ByRef TempImage As Image)
        Loading = True
        InitializeComponent()
        ShowData(TempImage)
    End Sub

    Private Sub MyControlItemViewerImage_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        ' Releases the clone made in ShowData when the control is disposed.
        If Me.PicImage.Image IsNot Nothing Then Me.PicImage.Image.Dispose()
    End Sub

    Private Sub ChZoomFit_CheckedChanged(sender As Object, e As EventArgs) Handles ChZoomFit.CheckedChanged
        If ChZoomFit.Checked Then
            Me.PicImage.SizeMode = PictureBoxSizeMode.Zoom
        Else
            Me.PicImage.SizeMode = PictureBoxSizeMode.Normal
        End If

        FlowImage_SizeChanged(Nothing, Nothing)
        ' While Loading is True the size mode is applied but the setting is not written back.
        If Loading = True Then Exit Sub
        MyData.Config.SetData("MyControlItemViewerImage.ZoomToFit", CStr(ChZoomFit.Checked))
    End Sub

    Private Sub FlowImage_SizeChanged(sender As Object, e As EventArgs) Handles FlowImage.SizeChanged
        If Loading = True Then Exit Sub
        If Me.PicImage.SizeMode = PictureBoxSizeMode.Zoom Then
            Me.PicImage.Size = New Size With {
                .Width = FlowImage.Width - 30,
                .Height = FlowImage.Height - 30
            }
        Else
            Me.PicImage.Size = Me.PicImage.Image.Size
        End If
    End Sub
    '####################################################################################################################
End Class
