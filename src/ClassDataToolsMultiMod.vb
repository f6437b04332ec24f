''' <summary>
''' Stores, for each game, the list of mod archive paths to pack, as a text file under the tools
''' folder. Save and Load resolve NotSet to the current game and then use the file named after that
''' game. Load keeps only the paths whose files still exist.
''' </summary>
Public Class ClassDataToolsMultiMod

    Public ReadOnly Property Path() As String
        Get
            Return MyData.Tools.Path & "Multi Mod\"
        End Get
    End Property

    Public ReadOnly Property BasePath() As String
        Get
            Return MyData.Tools.Path & "Multi Mod\Base\"
        End Get
    End Property

    Public ReadOnly Property Filename(Optional ByVal TempGame As ClassSCS.EGame = ClassSCS.EGame.None) As String
        Get
            ' The file is named from the enum member's name, so a member called X gives
            ' "X.Files.txt".
            Return TempGame.ToString & ".Files.txt"
        End Get
    End Property

    Public ModArchivesToPack As New List(Of String)

    Public Sub Save(Optional ByVal TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet)
        If TempGame = ClassSCS.EGame.NotSet Then TempGame = MyData.SCS.CurrentGame
        If IO.Directory.Exists(Path) = False Then
            IO.Directory.CreateDirectory(Path)
        End If

        ' Writing a copy means the public list can change later without affecting the lines being
        ' written.
        Dim TempList As New List(Of String)
        For Each TempItem In ModArchivesToPack
            TempList.Add(TempItem)
        Next

        ' The old file is deleted first, so the new file holds exactly the current list.
        If IO.File.Exists(Path & Filename(TempGame)) Then IO.File.Delete(Path & Filename(TempGame))
        IO.File.WriteAllLines(Path & Filename(TempGame), TempList)
    End Sub

    Public Sub Load(Optional ByVal TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet)
        If TempGame = ClassSCS.EGame.NotSet Then TempGame = MyData.SCS.CurrentGame
        ModArchivesToPack.Clear()
        If IO.File.Exists(Path & Filename(TempGame)) Then
            Dim TempList As New List(Of String)
            TempList = IO.File.ReadAllLines(Path & Filename(TempGame)).ToList
            For Each TempItem In TempList
                ' Paths to archives that no longer exist are dropped silently, so a later Save
                ' removes them from the file.
                If IO.File.Exists(TempItem) Then
                    ModArchivesToPack.Add(TempItem)
                End If
            Next
        End If
    End Sub

End Class
