''' <summary>
''' Asks for the size of the UV map image to save; the caller reads SelectedWidth and
''' SelectedHeight after an OK result.
''' </summary>
Public Class DSaveUVMapOptions
    Public SelectedWidth As Integer = 1024
    Public SelectedHeight As Integer = 1024

    Private Sub DSaveUVMapOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The same sizes the UV Viewer offers for its preview.
        For Each TempSize As String In {"16", "32", "64", "128", "256", "512", "1024", "2048", "4096"}
            ComboWidth.Items.Add(TempSize)
            ComboHeight.Items.Add(TempSize)
        Next
        ComboWidth.SelectedItem = SelectedWidth.ToString
        ComboHeight.SelectedItem = SelectedHeight.ToString
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        SelectedWidth = CInt(ComboWidth.SelectedItem.ToString)
        SelectedHeight = CInt(ComboHeight.SelectedItem.ToString)

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
