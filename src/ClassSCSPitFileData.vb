''' <summary>
''' Decodes a part-information text file from a list of lines into header, global, look and variant
''' sections, plus parts with their attributes. ClassSCSPitFileData.DecodeLines walks the whole list
''' from the first line and hands each section opening to its section class. Each section class
''' leaves the shared line index on the section's closing brace, so the top loop's increment steps
''' past it. The header and global decoders are given the opening line itself, while the look and
''' variant decoders start on the line after it. A part gathers nested attribute blocks the same way
''' and derives its visibility from them, and variants can be listed or looked up by name.
''' </summary>
Public Class ClassSCSPitFileDataPart

    Public Name As String = ""
    Public AttributeCount As Integer = 0
    Public Attributes As List(Of ClassSCSPitFileDataAttribute)

    Public Sub New()

        Attributes = New List(Of ClassSCSPitFileDataAttribute)

    End Sub

    ''' <summary>
    ''' Moves the index past each "attribute {" line before handing off. It stops at a bare "}" and
    ''' leaves TempIdx on that brace for the caller to step over.
    ''' </summary>
    Public Sub DecodeLines(ByRef TempLines As List(Of String), ByRef TempIdx As Integer)

        Dim EndOfSectionReached As Boolean = False

        Do While TempIdx <= TempLines.Count - 1 And EndOfSectionReached = False

            Dim TempLine As String = TempLines(TempIdx).Replace(vbTab, " ").Trim()

            If TempLine <> "" Then

                If TempLine = "}" Then
                    EndOfSectionReached = True
                    TempIdx -= 1
                ElseIf TempLine.ToLower.StartsWith("name:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Me.Name = TempKeyValue.Value.Replace(Chr(34), "")
                ElseIf TempLine.ToLower.StartsWith("attributecount:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    ' Stored as read and never compared with the number of attribute blocks found.
                    Me.AttributeCount = TempKeyValue.Value
                ElseIf TempLine.ToLower.StartsWith("attribute {") Then
                    TempIdx += 1
                    Dim TempAttribute As New ClassSCSPitFileDataAttribute()
                    TempAttribute.DecodeLines(TempLines, TempIdx)
                    Me.Attributes.Add(TempAttribute)
                End If

            End If

            TempIdx += 1

            If TempIdx / 1000 = Int(TempIdx / 1000) Then
                MyLibs.UI.IncreaseWorkProgressValue(1000)
            End If

        Loop

    End Sub

    Public ReadOnly Property Visible As Boolean
        Get
            Return GetVisibleValue()
        End Get
    End Property

    ''' <summary>
    ''' True when any attribute tagged "visible" has the value "1". Once set, Result is never reset,
    ''' so one such attribute among duplicates is enough. With no visible attribute the result is
    ''' False.
    ''' </summary>
    Private Function GetVisibleValue() As Boolean

        Dim Result As Boolean = False

        For Each Attribute In Attributes
            If Attribute.Tag = "visible" Then
                If Attribute.Value = "1" Then
                    Result = True
                End If
            End If
        Next

        Return Result

    End Function

End Class


Public Class ClassSCSPitFileData

    Public Header As ClassSCSPitFileDataHeader = Nothing
    Public GlobalData As ClassSCSPitFileDataGlobal = Nothing
    Public Looks As List(Of ClassSCSPitFileDataLook)
    Public Variants As List(Of ClassSCSPitFileDataVariant)

    Public Sub New()

        Looks = New List(Of ClassSCSPitFileDataLook)
        Variants = New List(Of ClassSCSPitFileDataVariant)

    End Sub

    ''' <summary>
    ''' Top-level loop with no end-of-section check. It runs to the last line, so a stray "}"
    ''' outside any section matches nothing and is skipped.
    ''' </summary>
    Public Sub DecodeLines(ByRef TempLines As List(Of String))

        Dim LineNr As Integer = 0

        Do While LineNr <= TempLines.Count - 1

            Dim TempLine As String = TempLines(LineNr).Replace(vbTab, " ").Trim()

            If TempLine <> "" Then

                If TempLine.ToLower().StartsWith("header {") Then
                    Me.Header = New ClassSCSPitFileDataHeader()
                    Me.Header.DecodeLines(TempLines, LineNr)
                ElseIf TempLine.ToLower().StartsWith("global {") Then
                    Me.GlobalData = New ClassSCSPitFileDataGlobal()
                    Me.GlobalData.DecodeLines(TempLines, LineNr)
                ElseIf TempLine.ToLower().StartsWith("look {") Then
                    LineNr += 1
                    Dim TempLook As New ClassSCSPitFileDataLook()
                    TempLook.DecodeLines(TempLines, LineNr)
                    Me.Looks.Add(TempLook)
                ElseIf TempLine.ToLower().StartsWith("variant {") Then
                    LineNr += 1
                    Dim TempVariant As New ClassSCSPitFileDataVariant()
                    TempVariant.DecodeLines(TempLines, LineNr)
                    Me.Variants.Add(TempVariant)
                End If

            End If

            LineNr += 1

            If LineNr / 1000 = Int(LineNr / 1000) Then
                MyLibs.UI.IncreaseWorkProgressValue(1000)
            End If

        Loop

    End Sub

    Public Function GetVariantNames() As List(Of String)

        Dim Result As New List(Of String)

        For Each [Variant] In Variants
            Result.Add([Variant].Name)
        Next

        Return Result

    End Function

    ''' <summary>
    ''' The loop does not stop at a match, so with duplicate names the last variant wins. When no
    ''' name matches, the result is Nothing.
    ''' </summary>
    Public Function GetVariantByName(ByVal TempName As String) As ClassSCSPitFileDataVariant

        Dim Result As ClassSCSPitFileDataVariant = Nothing

        For Each [Variant] In Variants
            If [Variant].Name = TempName Then
                Result = [Variant]
            End If
        Next

        Return Result

    End Function

End Class
