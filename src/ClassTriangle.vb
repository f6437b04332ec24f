''' <summary>
''' Holds three corner indices of one triangle as integer fields.
''' </summary>
Public Class ClassTriangle
    Public CornerIdx1 As Integer
    Public CornerIdx2 As Integer
    Public CornerIdx3 As Integer
End Class
