''' <summary>
''' Parses one look block: its name and each nested material block, which is handed to
''' ClassSCSPitFileDataMaterial on the same shared index TempIdx and appended in file order.
''' </summary>
Public Class ClassSCSPitFileDataLook

    '      Properties
    '   --------------------
    Public Name As String = ""
    Public Materials As New List(Of ClassSCSPitFileDataMaterial)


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
                        TempIdx -= 1

                    Case TempLine.ToLower.StartsWith("name:")
                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        Name = TempData.Value.Replace("""", "")

                    ' Matches only "material {" with exactly one space. The index moves past the
                    ' opening line, the material decoder stops on its own "}", and the increment
                    ' below steps past that brace, so the material's closing brace never ends the
                    ' look.
                    Case TempLine.ToLower.StartsWith("material {")
                        TempIdx += 1
                        Dim TempMaterial As New ClassSCSPitFileDataMaterial
                        TempMaterial.DecodeLines(TempLines, TempIdx)
                        Materials.Add(TempMaterial)

                End Select
            End If
            TempIdx += 1
            If TempIdx / 1000 = Int(TempIdx / 1000) Then
                MyLibs.UI.IncreaseWorkProgressValue(1000)
            End If
        Loop
    End Sub

End Class
