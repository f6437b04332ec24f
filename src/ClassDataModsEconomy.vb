''' <summary>
''' Keeps the user's changed economy values for the current game as key and value pairs. Load reads
''' them from a per-game text file, and Save writes back only the pairs that differ from the base
''' game's economy_data.sii resource. GenerateBaseContent applies the held values to that base file
''' and writes the result into a mod folder under def.
''' </summary>
Public Class ClassDataModsEconomy
    Public Values As New Dictionary(Of String, String)

    Public ReadOnly Property Path As String
        Get
            Return MyData.Mods.Path & "Economy\"
        End Get
    End Property

    Public ReadOnly Property BasePath As String
        Get
            Return MyData.Mods.Path & "Economy\Base\"
        End Get
    End Property

    Public ReadOnly Property Filename As String
        Get
            Return "Economy Key Values " & MyData.SCS.CurrentGame.ToString & ".txt"
        End Get
    End Property

    Public Sub ResetToDefaultValues()
        ' delete data file
        If IO.File.Exists(Path & Filename) Then IO.File.Delete(Path & Filename)

        Load()
    End Sub

    Public Sub Load()
        ' Values holds only overrides; keys missing from the file stay at their base game values.
        Values = New Dictionary(Of String, String)

        ' load user values
        If IO.File.Exists(Path & Filename) Then
            Dim TempLines As String() = IO.File.ReadAllLines(Path & Filename)
            ReadDataLines(TempLines.ToList)
        End If
    End Sub

    Public Sub Save()
        If Not IO.Directory.Exists(Path) Then IO.Directory.CreateDirectory(Path)

        If IO.File.Exists(Path & Filename) Then MyLibs.Files.SendFileToRecycleBin(Path & Filename)

        IO.File.WriteAllLines(Path & Filename, GetDataLines)
    End Sub

    Public Sub GenerateBaseContent(ByRef TempModInfo As ClassModInfo, ByVal TempGame As ClassSCS.EGame, ByVal TempBasePath As String)
        If Not IO.Directory.Exists(TempBasePath) Then IO.Directory.CreateDirectory(TempBasePath)

        ' The base file always comes from the current game's resource. Keys not found in it are
        ' ignored instead of added.
        Dim TempFile As ClassSCSSIIFile = MyLibs.SCS.GetSCSSIIFile(MyData.SCS.CurrentGame, "_Base_economy_data_sii")

        ' change values
        For Each TempKeyvalue In Values
            If TempFile.DoesKeywordExist(TempKeyvalue.Key) Then TempFile.SetKeywordValue(TempKeyvalue.Key, TempKeyvalue.Value)
        Next

        ' save file
        If Not IO.Directory.Exists(TempBasePath & "def") Then IO.Directory.CreateDirectory(TempBasePath & "def")
        IO.File.WriteAllText(TempBasePath & "def\economy_data.sii", TempFile.GetModifiedText)
    End Sub

    ''' <summary>
    ''' The file holds pairs of lines: [Key] and its line, then [Value] and its line. A value is
    ''' stored under the last key read, and Dictionary.Add throws if a key appears twice. An unknown
    ''' line shows an error and stops reading, keeping the pairs read so far.
    ''' </summary>
    Private Sub ReadDataLines(ByVal TempLines As List(Of String))
        Dim TempI As Integer = 0
        Dim TempKey As String = ""
        Dim TempValue As String = ""

        While TempI < TempLines.Count
            Select Case TempLines(TempI)
                Case "[Key]"
                    TempKey = TempLines(TempI + 1)
                    TempI += 1

                Case "[Value]"
                    TempValue = TempLines(TempI + 1)
                    Values.Add(TempKey, TempValue)
                    TempI += 1

                Case Else
                    MyLibs.UI.ShowError("ClassDataModsEconomy:ReadDataLines: Unknown Keyword: " & TempLines(TempI))
                    Exit While

            End Select

            TempI += 1
        End While
    End Sub

    Private Function GetDataLines() As List(Of String)
        Dim TempOut As New List(Of String)

        Dim TempFile As ClassSCSSIIFile = MyLibs.SCS.GetSCSSIIFile(MyData.SCS.CurrentGame, "_Base_economy_data_sii")

        For Each TempKeyvalue In Values
            ' A pair is saved only if its text differs from the base and its numeric value is
            ' non-zero and differs too. For example, "1" against a base of "1.0" is dropped, as is
            ' "0" or text with no leading number.
            If TempFile.DoesKeywordExist(TempKeyvalue.Key) AndAlso
                TempKeyvalue.Value <> TempFile.GetKeywordValue(TempKeyvalue.Key) AndAlso
                (Val(TempKeyvalue.Value) <> 0 And Val(TempKeyvalue.Value) <> Val(TempFile.GetKeywordValue(TempKeyvalue.Key))) Then
                TempOut.Add("[Key]")
                TempOut.Add(TempKeyvalue.Key)
                TempOut.Add("[Value]")
                TempOut.Add(TempKeyvalue.Value)
            End If
        Next

        Return TempOut
    End Function

End Class
