' Shows one UV image with its ID label. Each click on the picture toggles a yellow highlight and
' reports the stored index through UVClicked.
Option Strict On
Option Explicit On
Public Class MyControlUVThumbnail
    Public UVIndex As Integer = -1
    Public Event UVClicked(TempUVIndex As Integer)
    Private Selected As Boolean = False
    Public Sub New(ByVal TempUVIndex As Integer, ByRef TempImage As Image, TempID As String)
        InitializeComponent()
        Me.BackColor = Color.Black
        LID.Text = TempID
        UVIndex = TempUVIndex
        PicUV.Image = TempImage
        PicUV.Refresh()
    End Sub
    Private Sub PicUV_Click(sender As Object, e As EventArgs) Handles PicUV.Click
        Selected = Not Selected
        If Selected Then
            Me.BackColor = Color.Yellow
        Else
            Me.BackColor = Color.Black
        End If
        ' The event fires on both selecting and deselecting, so listeners must track the toggle
        ' state themselves.
        RaiseEvent UVClicked(UVIndex)
    End Sub
End Class
