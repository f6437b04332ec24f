''' <summary>
''' On load, adds one software info control filling the editions panel.
''' </summary>
Public Class FEditions
    Private Sub FEditions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PanelEditions.Controls.Add(New MyControlSoftwareInfo() With {.Dock = DockStyle.Fill})
    End Sub
End Class
