' Holds the sections of a text model file and decodes them from one shared list of lines. Each
' class's DecodeLines starts at the index it is given, matches key lines by lowercase prefix, and
' stops at a bare "}" with the index left on that brace, so the caller's own increment steps past
' it. A piece hands "stream {" and "triangles {" blocks to the stream and triangles decoders after
' moving the index past the opening line, then files the streams by tag. Streams turn hex data
' lines into WPF positions, negated normals and UV points with their bounds, and triangles turn
' index lines into an index list in reversed order. Each loop reports work progress whenever the
' shared index reaches a multiple of 1000.
Imports System.Windows
Imports System.Windows.Media

''' <summary>
''' Header section: a format version plus source, type and name strings with their double quotes
''' removed.
''' </summary>
Public Class ClassSCSPimFileDataHeader

    Public FormatVersion As Single = 0.0
    Public Source As String = ""
    Public Type As String = ""
    Public Name As String = ""

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Reads key lines from TempIdx until a bare "}" or the end of the list. Lines with any other
    ''' key are ignored, including an opening "header {" line if one is passed in. Tabs become
    ''' spaces and both ends are trimmed before matching, so indentation does not matter.
    ''' </summary>
    Public Sub DecodeLines(ByRef TempLines As List(Of String), ByRef TempIdx As Integer)

        Dim EndOfSectionReached As Boolean = False

        Do While TempIdx <= TempLines.Count - 1 And EndOfSectionReached = False

            Dim TempLine As String = TempLines(TempIdx).Replace(vbTab, " ").Trim()

            If TempLine <> "" Then

                If TempLine = "}" Then
                    EndOfSectionReached = True
                    ' Step back one so that the increment below leaves TempIdx on the brace, and
                    ' the caller's own increment then moves past it. Without this step the caller
                    ' would skip the line after the brace. Example: a brace at 40 gives 39 here,
                    ' 40 on exit and 41 in the caller.
                    TempIdx -= 1
                ElseIf TempLine.ToLower.StartsWith("formatversion:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    ' Value is converted implicitly to Single, so text that is not numeric throws
                    ' here.
                    Me.FormatVersion = TempKeyValue.Value
                ElseIf TempLine.ToLower.StartsWith("source:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    ' Every double-quote character is removed, wherever it appears in the value.
                    Me.Source = TempKeyValue.Value.Replace(Chr(34), "")
                ElseIf TempLine.ToLower.StartsWith("type:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Me.Type = TempKeyValue.Value.Replace(Chr(34), "")
                ElseIf TempLine.ToLower.StartsWith("name:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Me.Name = TempKeyValue.Value.Replace(Chr(34), "")
                End If

            End If

            TempIdx += 1

            ' This uses floating division, so the test holds only for whole multiples: 3000/1000
            ' equals Int(3.0), while 3500/1000 gives 3.5 against 3.
            If TempIdx / 1000 = Int(TempIdx / 1000) Then
                MyLibs.UI.IncreaseWorkProgressValue(1000)
            End If

        Loop

    End Sub

End Class


''' <summary>
''' Locator section with a name, an index and a transform read from hex-encoded numbers. Scale
''' defaults to 1 on each axis, so a missing scale line leaves the size unchanged.
''' </summary>
Public Class ClassSCSPimFileDataLocator

    Public Name As String = ""
    Public Index As Integer = 0
    Public Position As Media3D.Point3D = New Media3D.Point3D(0.0, 0.0, 0.0)
    Public Rotation As Media3D.Quaternion = New Media3D.Quaternion(0.0, 0.0, 0.0, 0.0)
    Public Scale As Media3D.Vector3D = New Media3D.Vector3D(1.0, 1.0, 1.0)

    Public Sub New()

    End Sub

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
                ElseIf TempLine.ToLower.StartsWith("index:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    ' Implicit conversion to Integer; text that is not numeric throws.
                    Me.Index = TempKeyValue.Value
                ElseIf TempLine.ToLower.StartsWith("position:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    ' The value is decoded into singles and only the first three are used. Fewer
                    ' than three makes Item throw.
                    Dim TempSingles As List(Of Single) = MyLibs.SCS.GetSinglesFromHexLine(TempKeyValue.Value)
                    Me.Position = New Media3D.Point3D(TempSingles.Item(0), TempSingles.Item(1), TempSingles.Item(2))
                ElseIf TempLine.ToLower.StartsWith("rotation:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Dim TempSingles As List(Of Single) = MyLibs.SCS.GetSinglesFromHexLine(TempKeyValue.Value)
                    ' The four decoded values go to the WPF Quaternion constructor as X, Y, Z and
                    ' W, in the order they are read.
                    Me.Rotation = New Media3D.Quaternion(TempSingles.Item(0), TempSingles.Item(1), TempSingles.Item(2), TempSingles.Item(3))
                ElseIf TempLine.ToLower.StartsWith("scale:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Dim TempSingles As List(Of Single) = MyLibs.SCS.GetSinglesFromHexLine(TempKeyValue.Value)
                    Me.Scale = New Media3D.Vector3D(TempSingles.Item(0), TempSingles.Item(1), TempSingles.Item(2))
                End If

            End If

            TempIdx += 1

            If TempIdx / 1000 = Int(TempIdx / 1000) Then
                MyLibs.UI.IncreaseWorkProgressValue(1000)
            End If

        Loop

    End Sub

End Class


''' <summary>
''' Material section: alias and effect strings with their quotes removed.
''' </summary>
Public Class ClassSCSPimFileDataMaterial

    Public AliasData As String = ""
    Public Effect As String = ""

    Public Sub New()

    End Sub

    Public Sub DecodeLines(ByRef TempLines As List(Of String), ByRef TempIdx As Integer)

        Dim EndOfSectionReached As Boolean = False

        Do While TempIdx <= TempLines.Count - 1 And EndOfSectionReached = False

            Dim TempLine As String = TempLines(TempIdx).Replace(vbTab, " ").Trim()

            If TempLine <> "" Then

                If TempLine = "}" Then
                    EndOfSectionReached = True
                    TempIdx -= 1
                ElseIf TempLine.ToLower.StartsWith("alias:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Me.AliasData = TempKeyValue.Value.Replace(Chr(34), "")
                ElseIf TempLine.ToLower.StartsWith("effect:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Me.Effect = TempKeyValue.Value.Replace(Chr(34), "")
                End If

            End If

            TempIdx += 1

            If TempIdx / 1000 = Int(TempIdx / 1000) Then
                MyLibs.UI.IncreaseWorkProgressValue(1000)
            End If

        Loop

    End Sub

End Class


''' <summary>
''' Part section: a name, the declared piece and locator counts, and index lists of the pieces and
''' locators it uses.
''' </summary>
Public Class ClassSCSPimFileDataPart

    Public Name As String = ""
    ''' <summary>
    ''' PieceCount and LocatorCount are stored as read and are never compared with the lengths of
    ''' Pieces and Locators.
    ''' </summary>
    Public PieceCount As Integer = 0
    Public LocatorCount As Integer = 0
    Public Pieces As List(Of Integer)
    Public Locators As List(Of Integer)

    Public Sub New()

        Pieces = New List(Of Integer)
        Locators = New List(Of Integer)

    End Sub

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
                ElseIf TempLine.ToLower.StartsWith("piececount:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Me.PieceCount = TempKeyValue.Value
                ElseIf TempLine.ToLower.StartsWith("locatorcount:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Me.LocatorCount = TempKeyValue.Value
                ElseIf TempLine.ToLower.StartsWith("pieces:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    ' An empty value leaves Pieces unchanged. Otherwise the value is split on
                    ' single spaces and each entry is converted implicitly to Integer, so "0 2 5"
                    ' adds 0, 2 and 5 in that order. Repeated pieces lines append to the same
                    ' list.
                    If TempKeyValue.Value <> "" Then
                        Dim Split As String() = TempKeyValue.Value.Trim().Split(" ")
                        For Each Value In Split
                            Me.Pieces.Add(Value)
                        Next
                    End If
                ElseIf TempLine.ToLower.StartsWith("locators:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    If TempKeyValue.Value <> "" Then
                        Dim Split As String() = TempKeyValue.Value.Trim().Split(" ")
                        For Each Value In Split
                            Me.Locators.Add(Value)
                        Next
                    End If
                End If

            End If

            TempIdx += 1

            If TempIdx / 1000 = Int(TempIdx / 1000) Then
                MyLibs.UI.IncreaseWorkProgressValue(1000)
            End If

        Loop

    End Sub

End Class


''' <summary>
''' Piece section: counts, a material index, streams keyed by tag and an optional triangle list.
''' Triangles stays Nothing until a triangles block is read.
''' </summary>
Public Class ClassSCSPimFileDataPiece

    Public Index As Integer = 0
    Public Material As Integer = 0
    Public VertexCount As Integer = 0
    Public TriangleCount As Integer = 0
    Public StreamCount As Integer = 0
    Public Streams As Dictionary(Of String, ClassSCSPimFileDataStream)
    Public Triangles As ClassSCSPimFileDataTriangles = Nothing

    Public Sub New()

        Streams = New Dictionary(Of String, ClassSCSPimFileDataStream)

    End Sub

    ''' <summary>
    ''' Each read of this property builds a new copy through GetClone.
    ''' </summary>
    Public ReadOnly Property Clone() As ClassSCSPimFileDataPiece
        Get
            Return Me.GetClone()
        End Get
    End Property

    ''' <summary>
    ''' Maps the enum to the tag used as the dictionary key and returns that stream, or Nothing when
    ''' no stream is stored under it. Unknown matches no Case, so no name is set for it.
    ''' </summary>
    Public Function GetStream(ByVal TempTag As ClassSCSPimFileDataStream.EStreamTag) As ClassSCSPimFileDataStream

        Dim Result As ClassSCSPimFileDataStream = Nothing

        Dim TagName As String = ""

        Select Case TempTag
            Case ClassSCSPimFileDataStream.EStreamTag.Normals
                TagName = "_NORMAL"
            Case ClassSCSPimFileDataStream.EStreamTag.Positions
                TagName = "_POSITION"
            Case ClassSCSPimFileDataStream.EStreamTag.RGBAs
                TagName = "_RGBA"
            Case ClassSCSPimFileDataStream.EStreamTag.Tangents
                TagName = "_TANGENT"
        End Select

        If Streams.ContainsKey(TagName) Then
            Result = Streams.Item(TagName)
        End If

        Return Result

    End Function

    Public Sub DecodeLines(ByRef TempLines As List(Of String), ByRef TempIdx As Integer)

        Dim EndOfSectionReached As Boolean = False

        Do While TempIdx <= TempLines.Count - 1 And EndOfSectionReached = False

            Dim TempLine As String = TempLines(TempIdx).Replace(vbTab, " ").Trim()

            If TempLine <> "" Then

                If TempLine = "}" Then
                    EndOfSectionReached = True
                    TempIdx -= 1
                ElseIf TempLine.ToLower.StartsWith("index:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Me.Index = TempKeyValue.Value
                ElseIf TempLine.ToLower.StartsWith("material:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Me.Material = TempKeyValue.Value
                ElseIf TempLine.ToLower.StartsWith("vertexcount:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Me.VertexCount = TempKeyValue.Value
                ElseIf TempLine.ToLower.StartsWith("trianglecount:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Me.TriangleCount = TempKeyValue.Value
                ElseIf TempLine.ToLower.StartsWith("streamcount:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Me.StreamCount = TempKeyValue.Value
                ElseIf TempLine.ToLower.StartsWith("stream {") Then
                    TempIdx += 1
                    Dim TempStream As New ClassSCSPimFileDataStream()
                    TempStream.DecodeLines(TempLines, TempIdx)
                    ' Dictionary.Add throws ArgumentException when two streams in one piece share
                    ' a tag.
                    Me.Streams.Add(TempStream.Tag, TempStream)
                ElseIf TempLine.ToLower.StartsWith("triangles {") Then
                    TempIdx += 1
                    Dim TempTriangles As New ClassSCSPimFileDataTriangles()
                    TempTriangles.DecodeLines(TempLines, TempIdx)
                    ' A later triangles block replaces an earlier one rather than adding to it.
                    Me.Triangles = TempTriangles
                End If

            End If

            TempIdx += 1

            If TempIdx / 1000 = Int(TempIdx / 1000) Then
                MyLibs.UI.IncreaseWorkProgressValue(1000)
            End If

        Loop

    End Sub

    ''' <summary>
    ''' Collects the tags of the streams whose tag begins with "_UV".
    ''' </summary>
    Public Function GetUVStreamNames() As List(Of String)

        Dim Result As New List(Of String)

        For Each Stream In Me.Streams

            If Stream.Value.Tag.StartsWith("_UV") Then
                Result.Add(Stream.Value.Tag)
            End If

        Next

        Return Result

    End Function

    ''' <summary>
    ''' Streams are copied through each stream's Clone, but Triangles is assigned by reference. The
    ''' copy and the original therefore share one triangle list, and a change to its indices shows
    ''' in both.
    ''' </summary>
    Private Function GetClone() As ClassSCSPimFileDataPiece

        Dim Result As New ClassSCSPimFileDataPiece() With {
            .Index = Me.Index,
            .Material = Me.Material,
            .VertexCount = Me.VertexCount,
            .TriangleCount = Me.TriangleCount,
            .StreamCount = Me.StreamCount
        }

        For Each Stream In Me.Streams
            Result.Streams.Add(Stream.Key, Stream.Value.Clone())
        Next

        Result.Triangles = Me.Triangles

        Return Result

    End Function

End Class


''' <summary>
''' Stream section: a format, a tag that decides how data lines are read, the decoded positions,
''' normals or UVs, and the UV bounds.
''' </summary>
Public Class ClassSCSPimFileDataStream

    Public Enum EStreamTag
        Unknown
        Positions
        Normals
        RGBAs
        Tangents
    End Enum

    Public Format As String = ""
    Public Tag As String = ""
    Public AliasCount As Integer = 0
    Public Aliases As String = ""
    Public Positions As Media3D.Point3DCollection = New Media3D.Point3DCollection
    Private PositionsOffset As Media3D.Point3D = New Media3D.Point3D(0.0, 0.0, 0.0)
    ''' <summary>
    ''' Cache for PositionsWithOffset: the positions shifted by PositionsOffset, rebuilt only when a
    ''' different offset is requested.
    ''' </summary>
    Private _PositionsWithOffset As Media3D.Point3DCollection = New Media3D.Point3DCollection
    Public Normals As Media3D.Vector3DCollection = New Media3D.Vector3DCollection
    Public UVs As PointCollection = New PointCollection
    ''' <summary>
    ''' Stays False until the first UV point arrives. That point seeds all four bounds, so they are
    ''' not held at their 0.0 defaults.
    ''' </summary>
    Private UVStarted As Boolean = False
    Public UMin As Double = 0.0
    Public UMax As Double = 0.0
    Public VMin As Double = 0.0
    Public VMax As Double = 0.0

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Key lines are matched by lowercase prefix. Every other non-empty line is data and is decoded
    ''' according to the current Tag, so the tag line must come before the data lines.
    ''' </summary>
    Public Sub DecodeLines(ByRef TempLines As List(Of String), ByRef TempIdx As Integer)

        Dim EndOfSectionReached As Boolean = False

        Do While TempIdx <= TempLines.Count - 1 And EndOfSectionReached = False

            Dim TempLine As String = TempLines(TempIdx).Replace(vbTab, " ").Trim()

            If TempLine <> "" Then

                If TempLine = "}" Then
                    EndOfSectionReached = True
                    TempIdx -= 1
                ElseIf TempLine.ToLower.StartsWith("format:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Me.Format = TempKeyValue.Value
                ElseIf TempLine.ToLower.StartsWith("tag:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Me.Tag = TempKeyValue.Value.Replace(Chr(34), "")
                ElseIf TempLine.ToLower.StartsWith("aliascount:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Me.AliasCount = TempKeyValue.Value
                ElseIf TempLine.ToLower.StartsWith("aliases:") Then
                    Dim TempKeyValue As New ClassSCS3DPixLineDataKeyValue(TempLine)
                    Me.Aliases = TempKeyValue.Value.Replace(Chr(34), "")
                Else

                    Select Case Me.Tag
                        Case "_POSITION"
                            Dim TempVector As List(Of Single) = MyLibs.SCS.GetSinglesFromHexLine(TempLine)
                            Me.Positions.Add(New Media3D.Point3D(TempVector.Item(0), TempVector.Item(1), TempVector.Item(2)))
                        Case "_NORMAL"
                            Dim TempVector As List(Of Single) = MyLibs.SCS.GetSinglesFromHexLine(TempLine)
                            ' Each normal is stored negated: a file normal of (0, 1, 0) becomes
                            ' (0, -1, 0).
                            Me.Normals.Add(New Media3D.Vector3D(-TempVector.Item(0), -TempVector.Item(1), -TempVector.Item(2)))
                        ' Data lines of these streams are accepted but not stored.
                        Case "_RGBA", "_TANGENT"
                        Case Else
                            If Me.Tag.StartsWith("_UV") Then
                                ' UVs are decoded as doubles, and the first two values give U and
                                ' V.
                                Dim TempUV As List(Of Double) = MyLibs.SCS.GetDoublesFromHexLine(TempLine)
                                Me.UVs.Add(New Point(TempUV.Item(0), TempUV.Item(1)))
                                ' Example: the points (0.5, 0.2) and then (0.1, 0.9) give UMin
                                ' 0.1, UMax 0.5, VMin 0.2 and VMax 0.9. Without this seeding step,
                                ' UMin and VMin would stay at 0.0 for coordinates that are all
                                ' positive.
                                If Me.UVStarted = False Then
                                    Me.UMin = TempUV.Item(0)
                                    Me.UMax = TempUV.Item(0)
                                    Me.VMin = TempUV.Item(1)
                                    Me.VMax = TempUV.Item(1)
                                    Me.UVStarted = True
                                End If
                                If TempUV.Item(0) < Me.UMin Then Me.UMin = TempUV.Item(0)
                                If TempUV.Item(0) > Me.UMax Then Me.UMax = TempUV.Item(0)
                                If TempUV.Item(1) < Me.VMin Then Me.VMin = TempUV.Item(1)
                                If TempUV.Item(1) > Me.VMax Then Me.VMax = TempUV.Item(1)
                            Else
                                ' This runs for a tag that is neither known nor starts with
                                ' "_UV". That includes a data line read before any tag line,
                                ' when Tag is still "". It shows an error and throws
                                ' FormatException, so the file is rejected.
                                MyLibs.UI.ShowError("ClassSCSPimFileDataStream: DecodeLines: Unknown Tag: " + Me.Tag)
                                Throw New FormatException("ClassSCSPimFileDataStream: DecodeLines: Unknown Tag: " + Me.Tag)
                            End If
                    End Select

                End If

            End If

            TempIdx += 1

            If TempIdx / 1000 = Int(TempIdx / 1000) Then
                MyLibs.UI.IncreaseWorkProgressValue(1000)
            End If

        Loop

    End Sub

    ''' <summary>
    ''' Default indexed property: stream(offset) returns the positions shifted by that offset, using
    ''' the cache kept by GetPositionsWithOffset.
    ''' </summary>
    Default Public ReadOnly Property PositionsWithOffset(ByVal TempOffset As Media3D.Point3D) As Media3D.Point3DCollection
        Get
            Return Me.GetPositionsWithOffset(TempOffset)
        End Get
    End Property

    Public ReadOnly Property Clone() As ClassSCSPimFileDataStream
        Get
            Return Me.GetClone()
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the cache only when the offset differs from the last one used; otherwise it returns
    ''' the stored collection unchanged. The same collection instance is returned every time, so a
    ''' later call with another offset clears and refills what an earlier caller holds. Positions
    ''' added after the cache was built appear only once the offset changes. Example: position (1,
    ''' 2, 3) with offset (10, 0, -1) gives (11, 2, 2).
    ''' </summary>
    Private Function GetPositionsWithOffset(ByVal TempOffset As Media3D.Point3D) As Media3D.Point3DCollection

        Dim Result As New Media3D.Point3DCollection()

        If TempOffset <> Me.PositionsOffset Then
            Me.PositionsOffset = TempOffset
            Me._PositionsWithOffset.Clear()
            For Each Position In Me.Positions
                Me._PositionsWithOffset.Add(New Media3D.Point3D(Position.X + TempOffset.X, Position.Y + TempOffset.Y, Position.Z + TempOffset.Z))
            Next
        End If

        Return Me._PositionsWithOffset

    End Function

    ''' <summary>
    ''' Copies every field. The collections are copied through their own Clone, so the copy can be
    ''' changed on its own. The cached offset and the shifted positions are copied too, so the
    ''' copy's cache stays consistent with its offset.
    ''' </summary>
    Private Function GetClone() As ClassSCSPimFileDataStream

        Dim Result As New ClassSCSPimFileDataStream() With {
            .Format = Me.Format,
            .Tag = Me.Tag,
            .AliasCount = Me.AliasCount,
            .Aliases = Me.Aliases,
            .Positions = Me.Positions.Clone(),
            .PositionsOffset = New Media3D.Point3D(Me.PositionsOffset.X, Me.PositionsOffset.Y, Me.PositionsOffset.Z),
            ._PositionsWithOffset = Me._PositionsWithOffset.Clone(),
            .Normals = Me.Normals.Clone(),
            .UVs = Me.UVs.Clone(),
            .UVStarted = Me.UVStarted,
            .UMin = Me.UMin,
            .UMax = Me.UMax,
            .VMin = Me.VMin,
            .VMax = Me.VMax
        }

        Return Result

    End Function

End Class


''' <summary>
''' Triangle list: vertex indices, three per triangle, held in a WPF Int32Collection.
''' </summary>
Public Class ClassSCSPimFileDataTriangles

    Public Triangles As Media.Int32Collection = New Media.Int32Collection

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Each non-empty line other than "}" must hold at least three whitespace-separated indices
    ''' inside parentheses. Text before the first "(" and after the next ")" is ignored, and only
    ''' the first three values are used.
    ''' </summary>
    Public Sub DecodeLines(ByRef TempLines As List(Of String), ByRef TempIdx As Integer)

        Dim EndOfSectionReached As Boolean = False

        Do While TempIdx <= TempLines.Count - 1 And EndOfSectionReached = False

            Dim TempLine As String = TempLines(TempIdx).Replace(vbTab, " ").Trim()

            If TempLine <> "" Then

                If TempLine = "}" Then
                    EndOfSectionReached = True
                    TempIdx -= 1
                Else
                    ' With no "(", IndexOf gives -1, so the whole line is kept. With no ")", the
                    ' next Substring gets a length of -1 and throws.
                    Dim TempTriangles As String = TempLine.Substring(TempLine.IndexOf("(") + 1)
                    TempTriangles = TempTriangles.Substring(0, TempTriangles.IndexOf(")")).Trim()
                    ' Collapses runs of spaces so that Split yields no empty entries: "( 0   1 2
                    ' )" becomes "0 1 2".
                    Do While TempTriangles.Contains("  ") = True
                        TempTriangles = TempTriangles.Replace("  ", " ")
                    Loop
                    Dim TempTriangleValues As String() = TempTriangles.Split(" ")
                    ' The indices are stored in reverse order, so 0 1 2 is added as 2, 1, 0. This
                    ' reverses each triangle's winding, which WPF uses to decide which face is the
                    ' front.
                    Me.Triangles.Add(CInt(TempTriangleValues(2)))
                    Me.Triangles.Add(CInt(TempTriangleValues(1)))
                    Me.Triangles.Add(CInt(TempTriangleValues(0)))
                End If

            End If

            TempIdx += 1

            If TempIdx / 1000 = Int(TempIdx / 1000) Then
                MyLibs.UI.IncreaseWorkProgressValue(100)
            End If

        Loop

    End Sub

End Class
