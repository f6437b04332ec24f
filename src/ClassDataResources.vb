''' <summary>
''' Holds the shared AI trailer paint job resource objects.
''' </summary>
Public Class ClassDataResources
    Public AI_Trailers_Paint_Jobs As New ClassRes_AI_Trailers_Paint_Jobs
    Public AI_Trailers_Paint_Jobs_Defs As New ClassRes_AI_Trailers_Paint_Jobs_Defs

End Class
