''' <summary>
''' Initialise builds a map from folder to known file names out of the embedded resource
''' "&lt;game&gt;_KnownFiles", using the current game when none is given. Each record is a folder
''' line, a count line, and that many file lines. For example, "def", "2", "a.sii", "b.sii" gives
''' the key def with two files, and the next record starts four lines on. An empty folder line ends
''' parsing. A repeated folder makes Dictionary.Add throw. KnownFiles is Nothing until Initialise
''' runs, so TotalFiles must be read only afterwards.
''' </summary>
Public Class ClassSCSKnownBaseFiles

    Public KnownFiles As Dictionary(Of String, List(Of String)) ' Key is Folder, List(Of String) are the files in this folder

    Private _Game As ClassSCS.EGame = ClassSCS.EGame.NotSet
    Public ReadOnly Property Game() As ClassSCS.EGame
        Get
            Return _Game
        End Get
    End Property
    Public ReadOnly Property TotalFiles() As ULong
        Get
            TotalFiles = 0
            For Each KnownFile In KnownFiles
                TotalFiles += KnownFile.Value.Count
            Next
        End Get
    End Property

    Public Sub Initialise(Optional ByVal TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet)
        KnownFiles = New Dictionary(Of String, List(Of String))
        If TempGame = ClassSCS.EGame.NotSet Then
            TempGame = MyData.SCS.CurrentGame
        End If
        _Game = TempGame
        Dim MyLines As List(Of String) = MyLibs.SourceFiles.GetLinesDataSingle(MyLibs.SourceFiles.GetResource(TempGame.ToString & "_KnownFiles"))
        Dim i As Integer = 0
        While i <= MyLines.Count - 1
            Dim MyKeyword As String = MyLines(i)
            If MyKeyword <> "" Then
                Dim MyFiles As New List(Of String)
                Dim MyFileCount As Integer = CInt(MyLines(i + 1))
                For i2 As Integer = i + 2 To i + 2 + MyFileCount - 1
                    MyFiles.Add(MyLines(i2))
                Next
                KnownFiles.Add(MyKeyword, MyFiles)
                i = i + 2 + MyFileCount
            Else
                i = MyLines.Count + 1
            End If
        End While
    End Sub

End Class
