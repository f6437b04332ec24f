' Shows a rename row in which the label holds the old name and the text box starts with it, so
' NewName is whatever the user has typed. Pressing Escape puts the old name back. Hiding the old
' name shrinks the control's height from 50 to 25.
Imports System.ComponentModel

Public Class MyControlFileToRename

    Public OldName As String = ""
    Public ReadOnly Property NewName As String
        Get
            Return TNewName.Text
        End Get
    End Property

    Private _ShowOldName As Boolean = True
    Public Property ShowOldName As Boolean
        Get
            Return _ShowOldName
        End Get
        Set(value As Boolean)
            _ShowOldName = value
            If ShowOldName Then
                Me.Size = New Size(Me.Width, 50)
            Else
                Me.Size = New Size(Me.Width, 25)
            End If
        End Set
    End Property

    Public Sub SetCursorAtStart()
        ' The caret is moved to the start only when the box has text.
        If TNewName.Text.Length > 0 Then
            TNewName.SelectionStart = 0
        End If
    End Sub

    Public Sub New(ByVal TempOldName As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        OldName = TempOldName
        LOldName.Text = OldName
        TNewName.Text = OldName

    End Sub

    Private Sub TNewName_KeyDown(sender As Object, e As KeyEventArgs) Handles TNewName.KeyDown
        ' Marking the key as handled stops the Escape key from being processed any further after
        ' the text is reset.
        If e.KeyData = Keys.Escape Then
            TNewName.Text = OldName
            e.Handled = True
        End If
    End Sub

End Class
