''' <summary>
''' On load, the form opens a fixed SCS archive, keeps it in a field, and extracts one definition
''' file to disk.
''' </summary>
Public Class FTest
    Dim SCSBaseFile As ClassSCSBaseFile = Nothing
    Private Sub FTest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Filename As String = "R:\Base\dlc_arizona.scs"
        SCSBaseFile = New ClassSCSBaseFile(Filename)

        SCSBaseFile.ExtractFileTo("def/city.dlc_arizona.sii", "R:\Base\", False)

    End Sub

End Class
