''' <summary>
''' Parses one material block: alias, effect, flags and the declared counts, plus nested attribute
''' and texture blocks that are decoded by their own classes on the shared index TempIdx and
''' appended in file order. Like the other decoders it stops on the "}" that closes its block and
''' leaves TempIdx there.
''' </summary>
Public Class ClassSCSPitFileDataMaterial

    '      Properties
    '   --------------------
    Public AliasData As String = ""
    Public Effect As String = ""
    Public Flags As String = ""
    Public AttributeCount As Integer = 0
    Public TextureCount As Integer = 0
    Public Attributes As New List(Of ClassSCSPitFileDataAttribute)
    Public Textures As New List(Of ClassSCSPitFileDataTexture)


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

                    Case TempLine.ToLower.StartsWith("alias:")

                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        AliasData = TempData.Value.Replace("""", "")

                    Case TempLine.ToLower.StartsWith("effect:")

                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        Effect = TempData.Value.Replace("""", "")

                    Case TempLine.ToLower.StartsWith("flags:")

                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        ' Flags keeps its text as read, quotes included.
                        Flags = TempData.Value

                    Case TempLine.ToLower.StartsWith("attributecount:")
                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        ' AttributeCount and TextureCount keep the declared numbers; they are
                        ' converted implicitly to Integer and not compared with the lengths of
                        ' Attributes or Textures.
                        AttributeCount = TempData.Value

                    Case TempLine.ToLower.StartsWith("texturecount:")
                        Dim TempData As New ClassSCS3DPixLineDataKeyValue(TempLine)
                        TextureCount = TempData.Value

                    ' Skipping the opening line hands the nested decoder its body; after it stops
                    ' on the inner "}", the increment below moves past that brace so the material
                    ' block continues.
                    Case TempLine.ToLower.StartsWith("attribute {")
                        TempIdx += 1
                        Dim TempAttribute As New ClassSCSPitFileDataAttribute
                        TempAttribute.DecodeLines(TempLines, TempIdx)
                        Attributes.Add(TempAttribute)

                    Case TempLine.ToLower.StartsWith("texture {")
                        TempIdx += 1
                        Dim TempTexture As New ClassSCSPitFileDataTexture
                        TempTexture.DecodeLines(TempLines, TempIdx)
                        Textures.Add(TempTexture)

                End Select
            End If
            TempIdx += 1
            If TempIdx / 1000 = Int(TempIdx / 1000) Then
                MyLibs.UI.IncreaseWorkProgressValue(1000)
            End If
        Loop
    End Sub

End Class
