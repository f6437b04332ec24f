''' <summary>
''' Shows, read-only, the known items found by a search in all the SCS base files.
''' </summary>
Public Class DKnownSCSItemsSearchResults

    Public Sub New(ByVal TempResults As String)
        InitializeComponent()
        TText.Text = TempResults
    End Sub

End Class
