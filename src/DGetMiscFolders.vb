' A modal dialog that lets the user review and change three folder paths (game, data and base) for
' one game. The constructor stores the game, Load fills the labels from MyData.SCS, and each
' Browse button replaces its label with a folder picked in a FolderBrowserDialog. OK copies the
' labels into the public Selected fields, adding a trailing backslash. The caller should read
' those fields only after ShowDialog returns OK.
Imports System.ComponentModel

Public Class DGetMiscFolders

    Public SelectedGameFolder As String = ""
    Public SelectedDataFolder As String = ""
    Public SelectedBaseFolder As String = ""
    ''' <summary>
    ''' Starts as NotSet and is replaced in the constructor, before Load reads it.
    ''' </summary>
    Dim Game As ClassSCS.EGame = ClassSCS.EGame.NotSet

    Public Sub New(TempGame As ClassSCS.EGame)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        'We do our task
        Game = TempGame

    End Sub

    Private Sub DGetMiscFolders_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The labels hold the edited values, and both the browse handlers and OK read them back
        ' from here.
        LGameFolder.Text = MyData.SCS.GameFolder(Game)
        LDataFolder.Text = MyData.SCS.DataFolder(Game)
        LBaseFolder.Text = MyData.SCS.BaseFolder(Game)
    End Sub

    Private Sub BBrowseGame_Click(sender As Object, e As EventArgs) Handles BBrowseGame.Click
        Dim FolderFortuneDirectory As New FolderBrowserDialog
        ' The picker opens at the current path, and the label is left unchanged if the picker is
        ' cancelled.
        FolderFortuneDirectory.SelectedPath = LGameFolder.Text
        If FolderFortuneDirectory.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            LGameFolder.Text = FolderFortuneDirectory.SelectedPath
        End If
    End Sub

    Private Sub BBrowseData_Click(sender As Object, e As EventArgs) Handles BBrowseData.Click
        Dim FolderFortuneDirectory As New FolderBrowserDialog
        FolderFortuneDirectory.SelectedPath = LDataFolder.Text
        If FolderFortuneDirectory.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            LDataFolder.Text = FolderFortuneDirectory.SelectedPath
        End If
    End Sub

    Private Sub BBrowseBase_Click(sender As Object, e As EventArgs) Handles BBrowseBase.Click
        Dim FolderFortuneDirectory As New FolderBrowserDialog With {
            .SelectedPath = LBaseFolder.Text,
            .ShowNewFolderButton = True
        }
        If FolderFortuneDirectory.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            LBaseFolder.Text = FolderFortuneDirectory.SelectedPath
        End If
    End Sub


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        SelectedBaseFolder = LBaseFolder.Text
        SelectedDataFolder = LDataFolder.Text
        SelectedGameFolder = LGameFolder.Text

        ' An empty path stays empty; for example, "C:\Game" becomes "C:\Game\", while "C:\Game\"
        ' is left as it is.
        If SelectedBaseFolder <> "" And Not SelectedBaseFolder.EndsWith("\") Then SelectedBaseFolder += "\"
        If SelectedDataFolder <> "" And Not SelectedDataFolder.EndsWith("\") Then SelectedDataFolder += "\"
        If SelectedGameFolder <> "" And Not SelectedGameFolder.EndsWith("\") Then SelectedGameFolder += "\"

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' The Selected fields are not assigned on this path, so a new dialog leaves them as "".
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
