''' <summary>
''' Shows the remaining trial days and keeps the form open, with a visible countdown from 10 per
''' timer tick, until the count reaches zero and the form closes itself.
''' </summary>
Public Class FTrialInfo
    Private CountDown As Integer = 10
    Private Sub FTrialInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LDays.Text = MyLibs.License.TrialDaysLeft.ToString
        LWait.Text = ""
    End Sub

    Private Sub TimerWait_Tick(sender As Object, e As EventArgs) Handles TimerWait.Tick
        CountDown -= 1
        LWait.Text = CountDown.ToString()
        If CountDown = 0 Then Me.Close()
    End Sub

    Private Sub FTrialInfo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' User close attempts are refused while CountDown is positive; the self-close at zero
        ' passes because CountDown is then 0.
        If e.CloseReason = CloseReason.UserClosing And CountDown > 0 Then e.Cancel = True
    End Sub
End Class
