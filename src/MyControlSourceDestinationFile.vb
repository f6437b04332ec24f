''' <summary>
''' Shows a source and destination file path in two labels and tints itself pink when the
''' destination file already exists, grey otherwise. Hiding the destination collapses the row from
''' 42 to 20 pixels. The remove button raises RemoveClicked with this control so its container can
''' remove the row.
''' </summary>
Public Class MyControlSourceDestinationFile
    Private _SourceFile As String = ""
    Private _DestinationFile As String = ""
    ''' <summary>
    ''' The field default alone does not resize the control; only the setter calls
    ''' AdjustPanelForDestinationVisible.
    ''' </summary>
    Private _DestinationVisible As Boolean = True

    Public Property SourceFile As String
        Set(value As String)
            _SourceFile = value
            ' The label reads the getter, so the backing field must be assigned first.
            LSourceFile.Text = SourceFile
        End Set
        Get
            Return _SourceFile
        End Get
    End Property
    Public Property DestinationFile As String
        Set(value As String)
            _DestinationFile = value
            LDestinationFile.Text = DestinationFile
            ' The existence check runs only when the property is set, so creating or deleting the
            ' file later does not change the colour.
            If IO.File.Exists(value) = True Then
                Me.BackColor = Color.FromArgb(255, 255, 150, 150)
            Else
                Me.BackColor = Color.FromArgb(255, 210, 210, 210)
            End If
        End Set
        Get
            Return _DestinationFile
        End Get
    End Property
    Public Property DestinationVisible As Boolean
        Set(value As Boolean)
            _DestinationVisible = value
            AdjustPanelForDestinationVisible()
        End Set
        Get
            Return _DestinationVisible
        End Get
    End Property

    Private Sub AdjustPanelForDestinationVisible()
        If DestinationVisible = True Then
            Me.Size = New Size(Me.Width, 42)
            BRemove.Text = "Remove"
        Else
            Me.Size = New Size(Me.Width, 20)
            BRemove.Text = "-"
        End If
    End Sub

    Public Event RemoveClicked(ByRef TempControl As MyControlSourceDestinationFile)

    Private Sub BRemove_Click(sender As Object, e As EventArgs) Handles BRemove.Click
        RaiseEvent RemoveClicked(Me)
    End Sub
End Class
