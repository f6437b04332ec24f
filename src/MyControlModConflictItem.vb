''' <summary>
''' Shows one conflict between two mods: both mod paths and the files they share, listed one per
''' line. The constructor keeps the pair and file list in fields so the merge button can later pass
''' them to FModConflictModMerger. Merging is offered only when at least one shared file ends in
''' ".sii" and ClassZipFile.IsFileZipFile accepts both mod paths. The browse buttons open Explorer
''' at the folder that holds each mod.
''' </summary>
Public Class MyControlModConflictItem


#Region "Variables"
    Dim ModA As String = ""
    Dim ModB As String = ""
    ''' <summary>
    ''' Passed unchanged to the merge dialog, in the same order as the lines in TConflicts.
    ''' </summary>
    Dim FileNames As New List(Of String)

#End Region


#Region "Constructor"
    Public Sub New(TempModA As String, TempModB As String, TempFiles As List(Of String))

        'This call is required by the designer
        Me.InitializeComponent()

        ModA = TempModA
        ModB = TempModB

        'Show the mod names
        LModA.Text = TempModA
        LModB.Text = TempModB

        'Add the conflict file names
        Dim SiiFound As Boolean = False
        For Each File In TempFiles
            FileNames.Add(File)
            TConflicts.Text = TConflicts.Text & File & vbCrLf

            ' Lowercasing makes the match case-insensitive, so "def/game.SII" counts.
            If File.ToLower.EndsWith(".sii") Then
                SiiFound = True
            End If
        Next


        'Check if the merge can be done
        If SiiFound = True Then

            If ClassZipFile.IsFileZipFile(ModA) And ClassZipFile.IsFileZipFile(ModB) Then
                BMergeMods.Visible = True
            Else
                BMergeMods.Visible = False
            End If
        Else
            BMergeMods.Visible = False
        End If

    End Sub

#End Region

#Region "Controls"
    Private Sub BBrowseA_Click(sender As Object, e As EventArgs) Handles BBrowseA.Click
        Dim FullPath As String = LModA.Text
        ' Cuts off the file name, so "C:\mods\a.zip" becomes "C:\mods".
        If FullPath.EndsWith("\") = False Then
            FullPath = FullPath.Substring(0, FullPath.LastIndexOf("\"))
        End If
        Process.Start("explorer.exe", String.Format("/n, /e, ""{0}""", FullPath))
    End Sub

    Private Sub BBrowseB_Click(sender As Object, e As EventArgs) Handles BBrowseB.Click
        Dim FullPath As String = LModB.Text
        If FullPath.EndsWith("\") = False Then
            FullPath = FullPath.Substring(0, FullPath.LastIndexOf("\"))
        End If
        Process.Start("explorer.exe", String.Format("/n, /e, ""{0}""", FullPath))
    End Sub

    <CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1806:DoNotIgnoreMethodResults", MessageId:="System.Windows.Forms.Form.ShowDialog")>
    Private Sub BMergeMods_Click(sender As Object, e As EventArgs) Handles BMergeMods.Click
        ' The dialog's result is ignored, which is why the warning is suppressed above.
        Using FModMerger As New FModConflictModMerger(ModA, ModB, FileNames)
            FModMerger.ShowDialog(Me)
        End Using
    End Sub


#End Region

End Class
