''' <summary>
''' Opens the model viewer in a new non-modal window and supplies its menu entry. Each Start opens
''' another window.
''' </summary>
Public Class ClassToolSCSModelViewerPrg

    Public Sub Start()
        Dim TempForm As New FModelViewer
        TempForm.Show()
    End Sub

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("Model Viewer", "View SCS models.", ClassDataMods.EModType.ModelViewer, MyLibs.SourceFiles.GetResource("ModelViewerIcon"))
    End Function

End Class
