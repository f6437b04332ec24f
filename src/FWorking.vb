''' <summary>
''' A progress dialog that callers reset with Initialise, advance with SetWorkProgress and stop
''' through the Canceled event, which the Cancel button or CancelWork raises. Its position is
''' restored from MyData.Config on load and saved back whenever it moves in normal state.
''' </summary>
Public Class FWorking
    ''' <summary>
    ''' Stays True until Load applies the saved location, so that restoring it doesn't write the
    ''' same position back.
    ''' </summary>
    Private Loading As Boolean = True

    Private Sub FWorking_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        If Me.WindowState = FormWindowState.Normal And Not MyData.Config Is Nothing And Loading = False Then MyData.Config.SetData("FWorking.Location", Me.Location.X.ToString & "," & Me.Location.Y.ToString)
    End Sub

    Public Sub Initialise(Optional TempShowCancel As Boolean = True)
        ProgressWork.Value = 0
        LWork.Text = "Working..."
        BCancel.Enabled = True
        BCancel.Visible = TempShowCancel
    End Sub

    Public Sub SetWorkProgress(TempPercent As Integer)
        ProgressWork.Value = TempPercent
        ProgressWork.Refresh()
    End Sub

    Public Sub CancelWork()
        ' Disabling the button keeps a second click from raising Canceled again.
        BCancel.Enabled = False
        LWork.Text = "Cancelling..."
        RaiseEvent Canceled()
    End Sub

    Public Event Canceled()

    Private Sub BCancel_Click(sender As Object, e As EventArgs) Handles BCancel.Click
        CancelWork()
    End Sub

    Private Sub FWorking_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim TempLocation As String = MyData.Config.GetData("FWorking.Location", "")
        If TempLocation <> "" Then
            ' For "120,45", Val reads up to the comma to give X 120, and the text after the comma
            ' gives Y 45.
            Me.Location = New Point(Val(TempLocation), Val(TempLocation.Substring(TempLocation.IndexOf(",") + 1)))
        End If
        Loading = False
    End Sub
End Class
