Imports LordeTra.ClassSCS

''' <summary>
''' Asks for a game's base folder, the folder the game's archives are extracted to; the caller
''' reads SelectedFolder after an OK result.
''' </summary>
Public Class DGetBaseFolder
    Dim Game As EGame = EGame.NotSet
    Public SelectedFolder As String = ""

    Private Sub UpdateInterface()
        OK_Button.Enabled = (LFolder.Text <> "")
    End Sub

    Public Sub New(ByVal TempGame As EGame)
        InitializeComponent()
        Game = TempGame
    End Sub

    Private Sub DGetBaseFolder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LFolder.Text = ""

        Dim Temp As String = ""
        Temp = "The base folder (" & Game.ToString & ") has not been set." & vbCrLf & vbCrLf
        Temp += "Please select the folder the game's files are extracted to. An empty folder is best."
        LInfo.Text = Temp

        UpdateInterface()
    End Sub

    Private Sub BBrowse_Click(sender As Object, e As EventArgs) Handles BBrowse.Click
        ' The new-folder button is shown because an empty folder is best for extraction.
        Dim Browse As New FolderBrowserDialog() With {.Description = "Base Folder", .ShowNewFolderButton = True}
        If Browse.ShowDialog() = DialogResult.OK Then
            Dim TempPath As String = Browse.SelectedPath
            ' The trailing backslash lets subfolder names be appended directly.
            If TempPath.EndsWith("\") = False Then TempPath += "\"
            LFolder.Text = TempPath
        Else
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
