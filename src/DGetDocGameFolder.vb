' Modal dialog that asks the user to locate one data folder when it could not be found
' automatically. The load handler clears the path label and shows instructions. The browse handler
' fills the label with the chosen path or clears it, and UpdateInterface enables OK only while the
' label is non-empty. On OK the label text is copied to the public SelectedFolder before the
' dialog closes, so callers read SelectedFolder after ShowDialog returns OK.
Imports LordeTra.ClassSCS

Public Class DGetDocGameFolder
    Dim Game As EGame = EGame.NotSet
    Public SelectedFolder As String = ""

    Private Sub UpdateInterface()
        If LFolder.Text <> "" Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
    End Sub

    Public Sub New(ByVal TempGame As EGame)
        InitializeComponent()
        Game = TempGame
    End Sub

    Private Sub DGetDocGameFolder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LFolder.Text = ""

        Dim Temp As String = ""
        Temp = "The data folder could not be found." & vbCrLf & vbCrLf
        Temp += "Please locate the data folder to continue. The data folder is the folder that contains the game's mod and profiles subfolders."
        LInfo.Text = Temp

        UpdateInterface()
    End Sub

    Private Sub BBrowse_Click(sender As Object, e As EventArgs) Handles BBrowse.Click
        Dim Browse As New FolderBrowserDialog() With {.Description = "Data Folder", .ShowNewFolderButton = False}
        If Browse.ShowDialog() = DialogResult.OK Then
            Dim TempPath As String = Browse.SelectedPath
            ' Ensures a trailing backslash, e.g. C:\Data becomes C:\Data\, while a root such as
            ' C:\ stays unchanged.
            If TempPath.EndsWith("\") = False Then TempPath += "\"
            LFolder.Text = TempPath
        Else
            ' Cancelling the browser discards any earlier choice, which disables OK again.
            LFolder.Text = ""
        End If
        UpdateInterface()
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        SelectedFolder = LFolder.Text

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
