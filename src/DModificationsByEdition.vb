''' <summary>
''' Shows, read-only, the changes made because of the limits of the software edition.
''' </summary>
Public Class DModificationsByEdition
    Inherits DReleaseInfo

    Public Sub New(ByVal TempText As String)
        MyBase.New("Modifications", TempText)
    End Sub

End Class
