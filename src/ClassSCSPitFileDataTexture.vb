''' <summary>
''' Reads a texture's tag and value from one texture block inside a material, stopping on the
''' closing brace and leaving TempIdx on it.
''' </summary>
Public Class ClassSCSPitFileDataTexture

    '      Properties
    '   --------------------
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
                        ' Steps back so the increment below lands on the "}" for the material
                        ' decoder to step past.
                        TempIdx -= 1

                    Case TempLine.ToLower.StartsWith("tag:")
                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        Tag = TempData.Value.Replace("""", "")

                    Case TempLine.ToLower.StartsWith("value:")

                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        ' Unlike the attribute decoder, the value keeps its text apart from
                        ' removed quotes; nothing is cut at parentheses.
                        Value = TempData.Value.Replace("""", "")

                End Select
            End If
            TempIdx += 1
            If TempIdx / 1000 = Int(TempIdx / 1000) Then
                MyLibs.UI.IncreaseWorkProgressValue(1000)
            End If
        Loop
    End Sub

End Class
