''' <summary>
''' Shows the configured license, marked as trial when applicable, hosts one license-comparison
''' control sized to its panel, and opens the configured web link.
''' </summary>
Public Class MyControlSoftwareInfo
    Private LicenseCompare As New MyControlLicenseComparison
    Private Sub MyControlSoftwareInfo_Load(sender As Object, e As EventArgs) Handles Me.Load
        LYourLicense.Text = MyData.Config.SoftwareLicense.ToString
        If MyLibs.License.IsTrial Then LYourLicense.Text &= " (Trial)"

        ' Adding only while the panel is empty keeps a repeated Load from adding the control
        ' again.
        If FlowLicenseComparison.Controls.Count = 0 Then
            FlowLicenseComparison.Controls.Add(LicenseCompare)
        End If
    End Sub

    Private Sub FlowLicenseComparison_SizeChanged(sender As Object, e As EventArgs) Handles FlowLicenseComparison.SizeChanged
        ' Keeps a 30-pixel margin; the height is unchanged.
        LicenseCompare.Size = New Size(FlowLicenseComparison.Width - 30, LicenseCompare.Height)
    End Sub

    Private Sub LinkMoreInfo_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkMoreInfo.LinkClicked
        Process.Start(MyData.Config.WebLink)
    End Sub
End Class
