''' <summary>
''' Shows a DDS entry's extracted bytes as a picture: ShowData writes them to a temporary file,
''' loads that file into PicImage, then restores the saved zoom-to-fit choice. The Loading flag
''' stops ChZoomFit_CheckedChanged from saving the setting while data is being shown.
''' </summary>
Public Class MyControlItemViewerDDS
    '####################################################################################################################
    Private Loading As Boolean
    '####################################################################################################################
    Public Sub ShowData(ByRef TempEntry As ClassSCSBaseEntry)
        MyLibs.UI.StartWorkingPanel(,, , True)
        Loading = True

        'Show Form
        Dim tempfile As String = MyCode.Main(True) & "TempImageFile.dds"
        Try
            IO.File.WriteAllBytes(tempfile, TempEntry.GetExtractedData)
            Dim oldImage As Image = Me.PicImage.Image
            Me.PicImage.Image = MyLibs.Files.LoadImage(tempfile)
            If oldImage IsNot Nothing Then oldImage.Dispose()

            ' Setting Checked raises CheckedChanged only when the value changes, so the call below
            ' applies the size mode in every case; Loading is still True, so the setting is not
            ' saved.
            Me.ChZoomFit.Checked = CBool(MyData.Config.GetData("MyControlItemViewerDDS.ZoomToFit", "True"))
            ChZoomFit_CheckedChanged(Nothing, Nothing)

        Finally
            ' The temporary file is removed and the working panel closed even when writing or
            ' loading throws.
            IO.File.Delete(tempfile)
            Loading = False
            MyLibs.UI.EndWorkingPanel()
        End Try
    End Sub

    Public Sub New(ByRef TempEntry As ClassSCSBaseEntry)
        Loading = True
        InitializeComponent()
        ShowData(TempEntry)
    End Sub

    Private Sub ChZoomFit_CheckedChanged(sender As Object, e As EventArgs) Handles ChZoomFit.CheckedChanged
        If ChZoomFit.Checked Then
            Me.PicImage.SizeMode = PictureBoxSizeMode.Zoom
        Else
            Me.PicImage.SizeMode = PictureBoxSizeMode.Normal
        End If

        FlowImage_SizeChanged(Nothing, Nothing)
        If Loading = True Then Exit Sub
        MyData.Config.SetData("MyControlItemViewerDDS.ZoomToFit", CStr(ChZoomFit.Checked))
    End Sub

    Private Sub FlowImage_SizeChanged(sender As Object, e As EventArgs) Handles FlowImage.SizeChanged
        If Me.PicImage.SizeMode = PictureBoxSizeMode.Zoom Then
            ' Zoom mode fits the picture to the panel less 30 pixels each way, so a 530 by 430
            ' panel gives 500 by 400; Normal mode uses the image's own size.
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
