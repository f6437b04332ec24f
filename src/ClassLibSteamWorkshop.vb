''' <summary>
''' Maps a game to its Steam app ID, using the current game when none is given; any other value
''' gives "".
''' </summary>
Public Class ClassLibSteamWorkshop
    Public Function GetAppID(Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet) As String
        Dim Result As String = ""

        If TempGame = ClassSCS.EGame.NotSet Then TempGame = MyData.SCS.CurrentGame
        Select Case TempGame
            Case ClassSCS.EGame.ATS
                Result = "270880"
            Case ClassSCS.EGame.ETS2
                Result = "227300"
        End Select

        Return Result
    End Function
End Class
