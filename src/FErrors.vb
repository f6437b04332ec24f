''' <summary>
''' Collects timestamped error messages in a list and shows the selected one in full. When the user
''' closes the form it hides instead, so the same instance can keep receiving errors.
''' </summary>
Public Class FErrors
    'Add an error event to the list
    Delegate Sub AddErrorDelegate(TempErrorMessage As String)

    Public Sub AddError(TempErrorMessage As String)
        ' Calls from other threads are re-run on the form's UI thread through Invoke, which waits
        ' for them to finish.
        If InvokeRequired Then
            Dim d As New AddErrorDelegate(AddressOf AddError)
            Invoke(d, TempErrorMessage)
            Exit Sub
        End If

        ListErrors.Items.Add(Now.ToString("HH:mm:ss") & ": " & TempErrorMessage)

        ' Selecting the newest entry raises SelectedIndexChanged, which copies that entry into the
        ' details box.
        ListErrors.SelectedIndex = ListErrors.Items.Count - 1

        Show()
    End Sub

    Private Sub BClose_Click(sender As System.Object, e As System.EventArgs) Handles BClose.Click
        Hide()
    End Sub

    Private Sub ListErrors_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListErrors.SelectedIndexChanged
        If ListErrors.SelectedIndex > -1 Then
            TDetails.Text = ListErrors.SelectedItem.ToString
        End If
    End Sub

    Private Sub FErrors_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True

            Hide()
        End If
    End Sub
End Class
