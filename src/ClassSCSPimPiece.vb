''' <summary>
''' One mesh piece with its UV coordinate sets and the triangles that index them.
''' </summary>
Public Class ClassSCSPimPiece

#Region "Variables"

    Public Index As Integer = 0
    Public UVs As New List(Of ClassUV)
    Public Triangles As New List(Of ClassTriangle)

#End Region

End Class
