''' <summary>
''' Holds a named UV set as separate lists of X and Y coordinates.
''' </summary>
Public Class ClassUV
    Public UVName As String
    Public UVCoordsX As New List(Of Single)
    Public UVCoordsY As New List(Of Single)
End Class
