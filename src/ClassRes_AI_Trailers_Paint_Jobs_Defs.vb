''' <summary>
''' Builds a map from trailer type to the text of its definition file by parsing a per-game resource
''' of marked blocks, then returns one entry by exact type name, or an empty string when the type is
''' absent.
''' </summary>
Public Class ClassRes_AI_Trailers_Paint_Jobs_Defs

    Public Function GetDefFile(TempTrailerType As String, Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet) As String
        Dim Result As String = ""
        Dim TempList As Dictionary(Of String, String) = GetDefFiles(TempGame)
        If TempList.ContainsKey(TempTrailerType) Then Result = TempList(TempTrailerType)
        Return Result
    End Function
    Private Function GetDefFiles(TempGame As ClassSCS.EGame) As Dictionary(Of String, String)
        Dim Result As New Dictionary(Of String, String)

        TempGame = MyData.SCS.GetGameFrom(TempGame)
        Dim TempList As List(Of String) = SourceFiles.GetLinesDataSingle(SourceFiles.GetResource(TempGame.ToString & "_AI_Trailers_Paint_Jobs_Defs"))
        Dim NewTrailerType As String = ""
        Dim ReadingDefFile As Boolean = False
        Dim NewDefContents As String = ""
        For i As Integer = 0 To TempList.Count - 1
            Dim TempLine As String = TempList(i)
            ' Empty lines are skipped in both states, so blank lines inside a definition never
            ' reach its text.
            If TempLine <> "" Then
                If ReadingDefFile = False Then
                    'Data Lines:
                    If TempLine = "[Type]" Then
                        ' The line after "[Type]" is the type name; i is advanced past it, and
                        ' that name applies to every later block until the next "[Type]".
                        NewTrailerType = TempList(i + 1)
                        i += 1
                    End If
                    If TempLine = "[StartDef]" Then
                        ReadingDefFile = True
                    End If


                Else
                    'Reading Def File
                    If TempLine = "[EndDef]" Then
                        ReadingDefFile = False
                        ' Dictionary.Add throws if a type already has a definition.
                        Result.Add(NewTrailerType, NewDefContents)
                        NewDefContents = ""
                    Else
                        NewDefContents &= TempLine & vbCrLf
                    End If
                End If

            End If
        Next


        Return Result
    End Function
End Class
