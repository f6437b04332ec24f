''' <summary>
''' Shows, read-only, the changes made because of the limits of the software edition.
''' </summary>
Public Class DModificationsByEdition

    Public Sub New(ByVal TempText As String)
        InitializeComponent()
        TText.Text = TempText
    End Sub

End Class
