''' <summary>
''' Resolves the folders of the modder tools and keeps a list of file paths per game for each
''' texture tool. Every Path is built from MyData.ToolsForModders.Path, which adds "Tools for
''' Modders\" to MyData.Path, so changing the root moves all of them. Each texture tool writes its
''' Files list to "&lt;game&gt;.Files.txt" in its own folder on Save and rebuilds the list on Load.
''' In both calls a game of NotSet is replaced by MyData.SCS.CurrentGame. Load clears the list first
''' and keeps only paths that still exist, so a Load followed by a Save drops stale entries.
''' </summary>
Public Class ClassDataToolsForModders
    Public TextureManager As New ClassDataToolsTextureManager
    Public MapEditorHelper As New ClassDataToolsMapEditorHelper

    Public ReadOnly Property Path As String
        Get
            Return MyData.Path & "Tools for Modders\"
        End Get
    End Property
End Class

Public Class ClassDataToolsMapEditorHelper
    Public ReadOnly Property Path As String
        Get
            Return MyData.ToolsForModders.Path & "Map Editor Helper\"
        End Get
    End Property

    Public ReadOnly Property BasePath As String
        Get
            ' Same folder as Path plus "Base\", so the base content sits inside the helper folder.
            Return MyData.ToolsForModders.Path & "Map Editor Helper\Base\"
        End Get
    End Property

    ''' <summary>
    ''' Only ensures the given base folder exists; content already in it is left untouched, and a
    ''' second call does nothing.
    ''' </summary>
    Public Sub GenerateBaseContent(ByRef TempModInfo As ClassModInfo, TempGame As ClassSCS.EGame, TempBasePath As String)
        If Not IO.Directory.Exists(TempBasePath) Then
            IO.Directory.CreateDirectory(TempBasePath)
        End If
    End Sub
End Class

''' <summary>
''' Groups the three texture tools; each one keeps its own Files list and its own folder, so their
''' saved lists never overwrite each other.
''' </summary>
Public Class ClassDataToolsTextureManager
    Public ConvertImagesFilesToDDS As New ClassDataToolsTextureManagerConvertImageFilesToDDS
    Public ConvertDDSFilesToImages As New ClassDataToolsTextureManagerConvertDDSFilesToImages
    Public TobjFilesCreator As New ClassDataToolsTextureManagerTobjCreator
End Class

''' <summary>
''' Remembers which DDS files the user picked for conversion, stored per game.
''' </summary>
Public Class ClassDataToolsTextureManagerConvertDDSFilesToImages
    Public Files As New List(Of String)

    Public ReadOnly Property Path As String
        Get
            Return MyData.ToolsForModders.Path & "DDS Files Convert To Images\"
        End Get
    End Property

    ''' <summary>
    ''' The file name is the enum name plus ".Files.txt", so EGame.None gives "None.Files.txt"; Save
    ''' and Load always pass an already resolved game.
    ''' </summary>
    Public ReadOnly Property Filename(Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.None) As String
        Get
            Return TempGame.ToString() & ".Files.txt"
        End Get
    End Property


    Public Sub Save(Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet)
        ' NotSet is only a marker for "use the active game", so lists of different games stay in
        ' separate files.
        If TempGame = ClassSCS.EGame.NotSet Then
            TempGame = MyData.SCS.CurrentGame
        End If

        ' WriteAllLines does not create missing folders, so the folder must exist before writing.
        If Not IO.Directory.Exists(Path) Then
            IO.Directory.CreateDirectory(Path)
        End If

        Dim TempData As New List(Of String)
        For Each line In Files
            TempData.Add(line)
        Next

        ' Any earlier list file is removed first, so the file holds exactly the current entries.
        If IO.File.Exists(Path & Filename(TempGame)) Then
            IO.File.Delete(Path & Filename(TempGame))
        End If
        ' One path per line; an empty Files list writes an empty file instead of leaving the old
        ' one.
        IO.File.WriteAllLines(Path & Filename(TempGame), TempData)
    End Sub

    Public Sub Load(Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet)
        If TempGame = ClassSCS.EGame.NotSet Then
            TempGame = MyData.SCS.CurrentGame
        End If

        ' Cleared first so a missing list file leaves Files empty instead of keeping entries from
        ' another game.
        Files.Clear()

        If IO.File.Exists(Path & Filename(TempGame)) Then
            Dim TempData As New List(Of String)
            TempData = IO.File.ReadAllLines(Path & Filename(TempGame)).ToList()

            For Each line In TempData
                ' Paths whose file no longer exists are skipped, so the list only offers files
                ' that can still be opened.
                If IO.File.Exists(line) Then
                    Files.Add(line)
                End If
            Next
        End If
    End Sub
End Class

''' <summary>
''' Same per-game list scheme as the DDS converter, but for image files to be turned into DDS, kept
''' in its own folder.
''' </summary>
Public Class ClassDataToolsTextureManagerConvertImageFilesToDDS
    Public Files As New List(Of String)

    Public ReadOnly Property Path As String
        Get
            Return MyData.ToolsForModders.Path & "Images Files Convert To DDS\"
        End Get
    End Property

    Public ReadOnly Property Filename(Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.None) As String
        Get
            Return TempGame.ToString() & ".Files.txt"
        End Get
    End Property


    Public Sub Save(Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet)
        If TempGame = ClassSCS.EGame.NotSet Then
            TempGame = MyData.SCS.CurrentGame
        End If

        If Not IO.Directory.Exists(Path) Then
            IO.Directory.CreateDirectory(Path)
        End If

        Dim TempData As New List(Of String)
        For Each line In Files
            TempData.Add(line)
        Next

        If IO.File.Exists(Path & Filename(TempGame)) Then
            IO.File.Delete(Path & Filename(TempGame))
        End If
        IO.File.WriteAllLines(Path & Filename(TempGame), TempData)
    End Sub

    Public Sub Load(Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet)
        If TempGame = ClassSCS.EGame.NotSet Then
            TempGame = MyData.SCS.CurrentGame
        End If

        Files.Clear()

        If IO.File.Exists(Path & Filename(TempGame)) Then
            Dim TempData As New List(Of String)
            TempData = IO.File.ReadAllLines(Path & Filename(TempGame)).ToList()

            For Each line In TempData
                If IO.File.Exists(line) Then
                    Files.Add(line)
                End If
            Next
        End If
    End Sub
End Class

''' <summary>
''' Same per-game list scheme again, for the files the tobj creator works on.
''' </summary>
Public Class ClassDataToolsTextureManagerTobjCreator
    Public Files As New List(Of String)

    Public ReadOnly Property Path As String
        Get
            Return MyData.ToolsForModders.Path & "Tobj Files Creator\"
        End Get
    End Property

    Public ReadOnly Property Filename(Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.None) As String
        Get
            Return TempGame.ToString() & ".Files.txt"
        End Get
    End Property

    Public Sub Save(Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet)
        If TempGame = ClassSCS.EGame.NotSet Then
            TempGame = MyData.SCS.CurrentGame
        End If

        If Not IO.Directory.Exists(Path) Then
            IO.Directory.CreateDirectory(Path)
        End If

        Dim TempData As New List(Of String)
        For Each line In Files
            TempData.Add(line)
        Next

        If IO.File.Exists(Path & Filename(TempGame)) Then
            IO.File.Delete(Path & Filename(TempGame))
        End If
        IO.File.WriteAllLines(Path & Filename(TempGame), TempData)
    End Sub

    Public Sub Load(Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet)
        If TempGame = ClassSCS.EGame.NotSet Then
            TempGame = MyData.SCS.CurrentGame
        End If

        Files.Clear()

        If IO.File.Exists(Path & Filename(TempGame)) Then
            Dim TempData As New List(Of String)
            TempData = IO.File.ReadAllLines(Path & Filename(TempGame)).ToList()

            For Each line In TempData
                If IO.File.Exists(line) Then
                    Files.Add(line)
                End If
            Next
        End If
    End Sub
End Class
