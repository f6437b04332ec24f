''' <summary>
''' Reads format version, source, type and name from one header block, stopping at the closing brace
''' and leaving TempIdx on it. Only the first matching prefix in the Select Case applies to a line,
''' and quotes are stripped from the three text fields.
''' </summary>
Public Class ClassSCSPitFileDataHeader

    '      Properties
    '   --------------------
    Public FormatVersion As Single = 0
    Public Source As String = ""
    Public Type As String = ""
    Public Name As String = ""


    '     Public Function
    '   --------------------
    Public Sub DecodeLines(ByRef TempLines As List(Of String), ByRef TempIdx As Integer)
        Dim BreakFor As Boolean = False
        Do While TempIdx <= TempLines.Count - 1 And BreakFor = False
            Dim TempLine As String = TempLines(TempIdx).Replace(vbTab, " ").Trim
            If TempLine <> "" Then
                Select Case True
                    Case TempLine = "}"
                        BreakFor = True
                        ' Leaves TempIdx on the "}" line after the increment below, so the
                        ' caller's increment moves past it.
                        TempIdx -= 1
                    Case TempLine.ToLower.StartsWith("formatversion:")
                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        ' Implicit conversion from text to Single; a value that cannot be
                        ' converted throws InvalidCastException.
                        FormatVersion = TempData.Value

                    Case TempLine.ToLower.StartsWith("source:")
                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        Source = TempData.Value.Replace("""", "")

                    Case TempLine.ToLower.StartsWith("type:")
                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        Type = TempData.Value.Replace("""", "")

                    Case TempLine.ToLower.StartsWith("name:")
                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        Name = TempData.Value.Replace("""", "")

                End Select
            End If
            TempIdx += 1
            If TempIdx / 1000 = Int(TempIdx / 1000) Then
                MyLibs.UI.IncreaseWorkProgressValue(1000)
            End If
        Loop
    End Sub

End Class
