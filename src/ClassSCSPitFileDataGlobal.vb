''' <summary>
''' Reads the look, variant, part and material counts from one global block, walking the shared line
''' index until the closing brace, on which it leaves TempIdx for the caller. Keys are matched
''' case-insensitively after tabs become spaces and the line is trimmed; unrecognised lines are
''' skipped.
''' </summary>
Public Class ClassSCSPitFileDataGlobal

    '      Properties
    '   --------------------
    Public LookCount As Integer = 0
    Public VariantCount As Integer = 0
    Public PartCount As Integer = 0
    Public MaterialCount As Integer = 0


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

                    Case TempLine.ToLower.StartsWith("lookcount:")
                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        ' The text is converted implicitly to Integer, so a non-numeric value
                        ' throws InvalidCastException; counts are stored as read and not checked
                        ' against any list.
                        LookCount = TempData.Value

                    Case TempLine.ToLower.StartsWith("variantcount:")
                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        VariantCount = TempData.Value

                    Case TempLine.ToLower.StartsWith("partcount:")
                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        PartCount = TempData.Value

                    Case TempLine.ToLower.StartsWith("materialcount:")
                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        MaterialCount = TempData.Value

                End Select
            End If
            TempIdx += 1
            ' TempIdx / 1000 equals its Int only at multiples of 1000, e.g. 2000 but not 2001, so
            ' progress rises by 1000 per thousand lines.
            If TempIdx / 1000 = Int(TempIdx / 1000) Then
                MyLibs.UI.IncreaseWorkProgressValue(1000)
            End If
        Loop
    End Sub

End Class
