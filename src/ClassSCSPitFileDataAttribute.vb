''' <summary>
''' Parses the lines of one attribute block into Format, Tag and Value, advancing the shared index
''' TempIdx until the closing brace; it is entered after the caller has skipped the opening line.
''' </summary>
Public Class ClassSCSPitFileDataAttribute

    '      Properties
    '   --------------------
    Public Format As String = ""
    Public Tag As String = ""
    Public Value As String = ""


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
                        ' Steps back so the increment below leaves TempIdx on the "}" line; the
                        ' caller's own increment then moves past it.
                        TempIdx -= 1
                    Case TempLine.ToLower.StartsWith("format:")
                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        Format = TempData.Value

                    Case TempLine.ToLower.StartsWith("tag:")
                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        Tag = TempData.Value.Replace("""", "")

                    Case TempLine.ToLower.StartsWith("value:")
                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)

                        ' Keeps the text between the first "(" and the last ")", trimmed: "float3
                        ' ( 1 0 0 )" becomes "1 0 0". Without a ")" the Substring call throws.
                        TempData.Value = TempData.Value.Substring(TempData.Value.IndexOf("(") + 1)
                        TempData.Value = TempData.Value.Substring(0, TempData.Value.LastIndexOf(")"))
                        TempData.Value = TempData.Value.Trim()

                        Value = TempData.Value

                End Select
            End If
            TempIdx += 1
            ' Progress rises by 1000 each time the index reaches a multiple of 1000.
            If TempIdx / 1000 = Int(TempIdx / 1000) Then
                MyLibs.UI.IncreaseWorkProgressValue(1000)
            End If
        Loop
    End Sub

End Class
