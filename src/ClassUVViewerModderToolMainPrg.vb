''' <summary>
''' Each Start opens a new, separate FUVViewer window, so several can be open at once. GetMenuButton
''' supplies the tile tagged UVViewer, with its icon from resources.
''' </summary>
Public Class ClassUVViewerModderToolMainPrg

    Public Sub New()
    End Sub

    '====================
    'Start & Show Menu
    '====================

    Public Sub Start()
        Dim NewForm As New FUVViewer()
        NewForm.Show()
    End Sub

    '===================
    'Menu Button
    '===================

    Public Function GetMenuButton() As MyControlModOrToolSelector
        Return New MyControlModOrToolSelector("UV Viewer", "View and save images of UV maps of SCS models.", ClassDataMods.EModType.UVViewer, MyLibs.SourceFiles.GetResource("UVViewerIcon"))
    End Function
End Class
