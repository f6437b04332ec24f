''' <summary>
''' Shows two mod paths with their conflicting files listed one per line, and opens either mod's
''' folder in a new Explorer window when its browse button is clicked.
''' </summary>
Public Class MyControlModConflictItem

    Public Sub New(TempModA As String, TempModB As String, TempFiles As List(Of String))
        InitializeComponent()

        LModA.Text = TempModA
        LModB.Text = TempModB
        For Each F In TempFiles
            ' Each name gets a newline after it, so the list ends with one.
            TConflicts.Text &= F & vbNewLine
        Next
    End Sub
    Private Sub BBrowseA_Click(sender As Object, e As EventArgs) Handles BBrowseA.Click
        Dim Path As String = LModA.Text
        If Not Path.EndsWith("\") Then
            ' Cuts the path back to its folder, so C:\Mods\A.zip becomes C:\Mods.
            Path = Path.Substring(0, Path.LastIndexOf("\"))
        End If
        Process.Start("explorer.exe", $"/n, /e, {Path}")
    End Sub
    Private Sub BBrowseB_Click(sender As Object, e As EventArgs) Handles BBrowseB.Click
        Dim Path As String = LModB.Text
        If Not Path.EndsWith("\") Then
            ' Same trimming as for mod A.
            Path = Path.Substring(0, Path.LastIndexOf("\"))
        End If
        Process.Start("explorer.exe", $"/n, /e, {Path}")
    End Sub
End Class
