''' <summary>
''' Shows release notes read-only under the given title.
''' </summary>
Public Class DReleaseInfo

    Public Sub New(ByVal TempTitle As String, ByVal TempText As String)
        InitializeComponent()
        Me.Text = TempTitle
        TText.Text = TempText
    End Sub

End Class
