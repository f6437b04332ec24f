''' <summary>
''' Holds the multi-mod tool data and resolves the Tools subfolder.
''' </summary>
Public Class ClassDataTools
    Public MultiMod As New ClassDataToolsMultiMod


    Public ReadOnly Property Path As String
        Get
            Return MyData.Path & "Tools\"
        End Get
    End Property
End Class
