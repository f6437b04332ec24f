''' <summary>
''' Parses one variant block: its name and each nested part block, decoded by
''' ClassSCSPitFileDataPart on the shared index TempIdx. GetVisibleParts then filters the parsed
''' parts by their Visible flag.
''' </summary>
Public Class ClassSCSPitFileDataVariant

    '      Properties
    '   --------------------
    Public Name As String = ""
    Public Parts As New List(Of ClassSCSPitFileDataPart)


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

                    ' Matches only "part {" with one space; the index skips the opening line and
                    ' the increment below steps past the part's closing brace so the variant
                    ' continues.
                    Case TempLine.ToLower.StartsWith("part {")
                        TempIdx += 1
                        Dim TempPart As New ClassSCSPitFileDataPart
                        TempPart.DecodeLines(TempLines, TempIdx)
                        Parts.Add(TempPart)

                End Select
            End If
            TempIdx += 1
            If TempIdx / 1000 = Int(TempIdx / 1000) Then
                MyLibs.UI.IncreaseWorkProgressValue(1000)
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Returns a new list with the parts whose Visible is True, in their parsed order; Parts itself
    ''' is unchanged, and an empty list comes back if none match.
    ''' </summary>
    Public Function GetVisibleParts() As List(Of ClassSCSPitFileDataPart)
        Dim TempValue As New List(Of ClassSCSPitFileDataPart)

        For Each TempPart In Parts
            If TempPart.Visible = True Then
                TempValue.Add(TempPart)
            End If
        Next

        Return TempValue
    End Function
End Class
