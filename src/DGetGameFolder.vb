' A dialog that asks the user to locate the game's install folder when it could not be found. The
' constructor stores which game is meant, and Load uses it to choose the example paths shown in
' the info label. Browsing accepts a folder only if it contains base.scs, and puts that path, with
' a trailing backslash, in the folder label. OK copies the label into SelectedFolder and closes
' with OK, while Cancel closes with Cancel. UpdateInterface keeps OK disabled while the label is
' empty.
Imports System.IO

Public Class DGetGameFolder
    ''' <summary>
    ''' Any value other than ATS, including NotSet, gets the Euro Truck Simulator 2 examples.
    ''' </summary>
    Private Game As ClassSCS.EGame = ClassSCS.EGame.NotSet

    Public SelectedFolder As String = ""

    Private Sub UpdateInterface()
        If LFolder.Text <> "" Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
    End Sub

    Public Sub New(TempGame As ClassSCS.EGame)
        ' This call is required by the designer.
        InitializeComponent()

        Game = TempGame
    End Sub

    Private Sub DGetGameFolder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LFolder.Text = ""

        Dim TempText As String = ""
        TempText = "The game folder could not be found." & vbNewLine & vbNewLine
        If Game = ClassSCS.EGame.ATS Then
            TempText += "Please locate the game folder to continue. For example: C:\Program Files\American Truck Simulator or C:\Program Files (x86)\Steam\steamapps\common\American Truck Simulator"
        Else
            TempText += "Please locate the game folder to continue. For example: C:\Program Files\Euro Truck Simulator 2  or C:\Program Files (x86)\Steam\steamapps\common\Euro Truck Simulator 2"
        End If
        LInfo.Text = TempText

        UpdateInterface()
    End Sub

    Private Sub BBrowse_Click(sender As Object, e As EventArgs) Handles BBrowse.Click
        Dim FolderDialog As New FolderBrowserDialog()
        FolderDialog.Description = "Game Folder"
        FolderDialog.ShowNewFolderButton = False

        If FolderDialog.ShowDialog() = DialogResult.OK Then
            Dim TempPath = FolderDialog.SelectedPath
            ' The backslash lets base.scs be appended directly, e.g. C:\Games\ETS2 becomes
            ' C:\Games\ETS2\base.scs.
            If (Not TempPath.EndsWith("\")) Then
                TempPath = TempPath & "\"
            End If

            'check path
            If System.IO.File.Exists(TempPath & "base.scs") Then
                LFolder.Text = TempPath
            Else
                ' A rejected folder leaves the previous label text, and so any earlier valid
                ' choice, in place.
                MsgBox("This does not seem to be the game's folder. The file 'base.scs' could not be found in the folder.")
            End If
        Else
            ' Cancelling the browser clears any earlier choice, which disables OK.
            LFolder.Text = ""
        End If

        UpdateInterface()
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' The caller reads this after ShowDialog returns OK; Cancel leaves it unchanged.
        SelectedFolder = LFolder.Text
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
