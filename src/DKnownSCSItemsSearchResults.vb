''' <summary>
''' Shows, read-only, the known items found by a search in all the SCS base files.
''' </summary>
Public Class DKnownSCSItemsSearchResults
    Inherits DReleaseInfo

    Public Sub New(ByVal TempResults As String)
        MyBase.New("Search Results", TempResults)
    End Sub

End Class
