''' <summary>
''' Shows the constructor's text in LType and keeps its width 30 pixels below its FlowLayoutPanel
''' parent's width. The width is updated only when that parent's size changes.
''' </summary>
Public Class MyControlModOrToolDelimiter
    Dim CurrentParent As FlowLayoutPanel = Nothing

    Private Sub ParentSizeChanged_EventHandler(sender As Object, e As EventArgs)
        Size = New Size(CurrentParent.Size.Width - 30, Height)
    End Sub

    Public Sub New(TempText As String)
        InitializeComponent()
        LType.Text = TempText
    End Sub

    Private Sub MyControlModOrToolDelimiter_ParentChanged(sender As Object, e As EventArgs) Handles Me.ParentChanged
        ' Unhooks the old parent first so only the current one is tracked; a parent that is not a
        ' FlowLayoutPanel throws at the cast.
        If CurrentParent IsNot Nothing Then RemoveHandler CurrentParent.SizeChanged, AddressOf ParentSizeChanged_EventHandler

        If Parent IsNot Nothing Then
            CurrentParent = DirectCast(Parent, FlowLayoutPanel)
            AddHandler CurrentParent.SizeChanged, AddressOf ParentSizeChanged_EventHandler
        End If
    End Sub
End Class
