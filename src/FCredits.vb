''' <summary>
''' Lists supporter controls in a flow panel when the form loads, and passes the configured donation
''' link to Process.Start when the link label is clicked.
''' </summary>
Public Class FCredits
    Private Sub ShowSupporters()
        ' Layout is suspended while the panel is cleared and refilled, so it rearranges once at
        ' ResumeLayout.
        FlowSupporters.SuspendLayout()
        FlowSupporters.Controls.Clear()
        ' Tiers are added Gold, then Silver, then Bronze, and the flow panel shows them in that
        ' order.
        For Each TempSupporter In MyControlSupporter.GetSupporterControls("Gold")
            FlowSupporters.Controls.Add(TempSupporter)
        Next
        For Each TempSupporter In MyControlSupporter.GetSupporterControls("Silver")
            FlowSupporters.Controls.Add(TempSupporter)
        Next
        For Each TempSupporter In MyControlSupporter.GetSupporterControls("Bronze")
            FlowSupporters.Controls.Add(TempSupporter)
        Next
        FlowSupporters.ResumeLayout()
    End Sub

    Private Sub FCredits_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowSupporters()
    End Sub

    Private Sub LinkMoreInfo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkMoreInfo.LinkClicked
        Process.Start(MyData.Config.WebLinkDonatePatreon)
    End Sub
End Class
