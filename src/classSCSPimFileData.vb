''' <summary>
''' Parses a text model description into section objects: DecodeLines walks the lines and, at each
''' section header, creates that section's object and passes it the same line index by reference, so
''' the section consumes its own lines. Header and global data keep only the last block seen, while
''' materials, pieces, parts and locators are collected in file order. ClassSCSPimFileDataGlobal
''' reads the count and skeleton entries of the global block up to its closing brace. Progress is
''' reported to MyLibs.UI in steps of 1000 lines.
''' </summary>
Public Class ClassSCSPimFileData
    Public Header As ClassSCSPimFileDataHeader = Nothing
    Public GlobalData As ClassSCSPimFileDataGlobal = Nothing
    Public Materials As New List(Of ClassSCSPimFileDataMaterial)
    Public Pieces As New List(Of ClassSCSPimFileDataPiece)
    Public Parts As New List(Of ClassSCSPimFileDataPart)
    Public Locators As New List(Of ClassSCSPimFileDataLocator)
    Public Sub DecodeLines(ByRef TempLines As List(Of String))
        Dim Idx As Integer = 0
        While Idx <= TempLines.Count - 1
            ' Tabs become spaces before trimming, so headers match without regard to case but need
            ' the keyword, one space and the brace on the same line; other lines, such as stray
            ' braces, are skipped.
            Dim MyLine As String = TempLines.Item(Idx).Replace(vbTab, " ").Trim
            If MyLine <> "" Then
                If MyLine.ToLower.StartsWith("header {") Then
                    ' A second header or global block replaces the first.
                    Header = New ClassSCSPimFileDataHeader
                    Header.DecodeLines(TempLines, Idx)
                ElseIf MyLine.ToLower.StartsWith("global {") Then
                    GlobalData = New ClassSCSPimFileDataGlobal
                    GlobalData.DecodeLines(TempLines, Idx)
                ElseIf MyLine.ToLower.StartsWith("material {") Then
                    Dim NewMaterial As New ClassSCSPimFileDataMaterial
                    NewMaterial.DecodeLines(TempLines, Idx)
                    Materials.Add(NewMaterial)
                ElseIf MyLine.ToLower.StartsWith("piece {") Then
                    Dim NewPiece As New ClassSCSPimFileDataPiece
                    NewPiece.DecodeLines(TempLines, Idx)
                    Pieces.Add(NewPiece)
                ElseIf MyLine.ToLower.StartsWith("part {") Then
                    Dim NewPart As New ClassSCSPimFileDataPart
                    NewPart.DecodeLines(TempLines, Idx)
                    Parts.Add(NewPart)
                ElseIf MyLine.ToLower.StartsWith("locator {") Then
                    Dim NewLocator As New ClassSCSPimFileDataLocator
                    NewLocator.DecodeLines(TempLines, Idx)
                    Locators.Add(NewLocator)
                End If
            End If
            ' For the global block, ClassSCSPimFileDataGlobal leaves Idx on the closing brace, so
            ' this step moves past it.
            Idx += 1
            ' True when Idx is a multiple of 1000, reporting 1000 lines; ClassSCSPimFileDataGlobal
            ' does the same on the shared index.
            If Idx / 1000 = Int(Idx / 1000) Then MyLibs.UI.IncreaseWorkProgressValue(1000)
        End While
    End Sub
    ''' <summary>
    ''' Scans all parts, so the last part with a matching name wins; returns Nothing when none
    ''' match.
    ''' </summary>
    Public Function GetPartByName(ByVal TempName As String) As ClassSCSPimFileDataPart
        Dim Result As ClassSCSPimFileDataPart = Nothing
        For Each Part As ClassSCSPimFileDataPart In Parts
            If Part.Name = TempName Then
                Result = Part
            End If
        Next
        Return Result
    End Function
End Class
Public Class ClassSCSPimFileDataGlobal
    ''' <summary>
    ''' Counts stay 0 when their key is absent from the block.
    ''' </summary>
    Public VertexCount As Integer = 0
    Public TriangleCount As Integer = 0
    Public MaterialCount As Integer = 0
    Public PieceCount As Integer = 0
    Public PartCount As Integer = 0
    Public BoneCount As Integer = 0
    Public LocatorCount As Integer = 0
    Public Skeleton As String = ""
    ''' <summary>
    ''' Starts on the "global {" line, which matches no key and is skipped. On the first bare
    ''' closing brace the index is stepped back so the increment below leaves it on the brace: with
    ''' the brace at 12, TempIdx goes 12, 11, then 12, and the caller's step moves it to 13.
    ''' </summary>
    Public Sub DecodeLines(ByRef TempLines As List(Of String), ByRef TempIdx As Integer)
        Dim DoneParsing As Boolean = False
        While ((TempIdx <= TempLines.Count - 1) And (Not DoneParsing))
            Dim MyLine As String = TempLines.Item(TempIdx).Replace(vbTab, " ").Trim
            If MyLine <> "" Then
                If MyLine = "}" Then
                    DoneParsing = True
                    TempIdx -= 1
                ElseIf MyLine.ToLower.StartsWith("vertexcount:") Then
                    Dim MyPair As New ClassSCS3DPixLineDataKeyValue(MyLine)
                    VertexCount = CInt(MyPair.Value)
                ElseIf MyLine.ToLower.StartsWith("trianglecount:") Then
                    Dim MyPair As New ClassSCS3DPixLineDataKeyValue(MyLine)
                    TriangleCount = CInt(MyPair.Value)
                ElseIf MyLine.ToLower.StartsWith("materialcount:") Then
                    Dim MyPair As New ClassSCS3DPixLineDataKeyValue(MyLine)
                    MaterialCount = CInt(MyPair.Value)
                ElseIf MyLine.ToLower.StartsWith("piececount:") Then
                    Dim MyPair As New ClassSCS3DPixLineDataKeyValue(MyLine)
                    PieceCount = CInt(MyPair.Value)
                ElseIf MyLine.ToLower.StartsWith("partcount:") Then
                    Dim MyPair As New ClassSCS3DPixLineDataKeyValue(MyLine)
                    PartCount = CInt(MyPair.Value)
                ElseIf MyLine.ToLower.StartsWith("bonecount:") Then
                    Dim MyPair As New ClassSCS3DPixLineDataKeyValue(MyLine)
                    BoneCount = CInt(MyPair.Value)
                ElseIf MyLine.ToLower.StartsWith("locatorcount:") Then
                    Dim MyPair As New ClassSCS3DPixLineDataKeyValue(MyLine)
                    LocatorCount = CInt(MyPair.Value)
                ElseIf MyLine.ToLower.StartsWith("skeleton:") Then
                    Dim MyPair As New ClassSCS3DPixLineDataKeyValue(MyLine)
                    ' Quotation marks are stripped from the skeleton value.
                    Skeleton = (MyPair.Value).Replace("""", "")
                End If
            End If
            TempIdx += 1
            ' Reports 1000 lines each time the shared index reaches a multiple of 1000, as the
            ' outer loop does.
            If TempIdx / 1000 = Int(TempIdx / 1000) Then MyLibs.UI.IncreaseWorkProgressValue(1000)
        End While
    End Sub
End Class
