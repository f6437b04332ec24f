' Progress panel for long work. Initialise resets the bar, label and Cancel button, and callers
' then update the text and percent. Cancelling, by button or by code, disables the button before
' raising Canceled.
Option Strict On
Option Explicit On
Public Class MyControlWorkingPanel
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Event Canceled()

    Public Sub Initialise(Optional TempShowCancel As Boolean = True)
        ProgressWork.Value = 0
        LWork.Text = "Working..."
        BCancel.Enabled = True
        BCancel.Visible = TempShowCancel
    End Sub

    Public Sub SetWorkingPanelText(ByVal TempText As String)
        LWork.Text = TempText
    End Sub

    Public Sub SetWorkProgress(ByVal TempPercent As Integer)
        ProgressWork.Value = TempPercent
        ProgressWork.Refresh()
    End Sub

    Public Sub CancelWork()
        ' The button stays disabled until Initialise re-enables it, so a second click cannot raise
        ' Canceled again.
        BCancel.Enabled = False
        LWork.Text = "Cancelling..."
        RaiseEvent Canceled()
    End Sub

    Private Sub BCancel_Click(sender As Object, e As EventArgs) Handles BCancel.Click
        CancelWork()
    End Sub

End Class
