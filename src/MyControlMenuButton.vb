Public Class MyControlMenuButton

    Public Sub New(TempMenuButtonText As String, Optional TempColor As Color = Nothing)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BMenuButton.Text = TempMenuButtonText
        ' An omitted colour leaves the designer back colour.
        If TempColor <> Nothing Then
            BMenuButton.BackColor = TempColor
        End If
    End Sub

    ''' <summary>
    ''' Passes this control so one handler can tell which button fired.
    ''' </summary>
    Public Event MenuButtonClicked(ByRef TempMenuButton As MyControlMenuButton)
    Private Sub BMenuButton_Click(sender As Object, e As EventArgs) Handles BMenuButton.Click
        RaiseEvent MenuButtonClicked(Me)
    End Sub
End Class
