''' <summary>
''' The classes that declaring instances of this objecte are under the namespace "LordeTra"
''' </summary>
''' <remarks></remarks>
''' <summary>
''' Opens the model viewer as its own window instead of a panel, so it has no back button to
''' manage.
''' </summary>
Public Class ClassToolSCSModelViewerPrg

    Public Sub Start()
        ' Every call opens another window, so several viewers can be open at once.
        Dim TempModelViewer As New FModelViewer()
        TempModelViewer.Show()
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("Model Viewer", "View SCS models.", ClassDataMods.EModType.ModelViewer, CType(MyLibs.SourceFiles.GetResource("ModelViewerIcon"), Image))
    End Function
End Class
