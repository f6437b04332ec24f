' Lets the user view and edit the text of the source files passed to the constructor. An edited
' copy of each file's text is kept in a dictionary keyed by resource filename. On load, the form
' restores its saved window placement, fills the combo box and caches each file's current resource
' text. Only after that is Loading cleared, so the move and resize handlers then start writing
' placement back to config. Editing updates the cache, and Save is enabled while the selected
' file's cached text differs from its stored resource.
Imports LordeTra.ClassSCS

Public Class FSourceFileEditor
    Private Loading As Boolean = True
    Private SourceFiles As New List(Of ClassSourceFile)
    Private SourceData As New Dictionary(Of String, String)
    ''' <summary>
    ''' Restores the position and size of the windows.
    ''' </summary>
    Private Sub RestoreFormSettings()
        'Restores the size and position of the window.
        Me.StartPosition = FormStartPosition.Manual
        Dim FrmLocationString As String = MyData.Config.GetData("FSourceFileEditor.Location", "")
        If FrmLocationString <> "" Then
            ' Location is stored as "X,Y". Val reads the leading number and stops at the comma,
            ' and the substring after the comma gives Y, so "120,45" becomes (120, 45).
            Me.Location = New Point(CType(Val(FrmLocationString), Integer), CType(Val(FrmLocationString.Substring(FrmLocationString.IndexOf(",") + 1)), Integer))
        End If
        Dim FrmSizeString As String = MyData.Config.GetData("FSourceFileEditor.Size", "")
        If FrmSizeString <> "" Then
            ' Parsed the same way as the location, from the "width,height" text that ResizeEnd
            ' writes.
            Me.Size = New Point(CType(Val(FrmSizeString), Integer), CType(Val(FrmSizeString.Substring(FrmSizeString.IndexOf(",") + 1)), Integer))
        End If
        Dim FrmWindowStateString As String = MyData.Config.GetData("FSourceFileEditor.WindowState", "")
        If FrmWindowStateString <> "" Then
            ' Stored as the enum's integer value by the ClientSizeChanged handler.
            Me.WindowState = CType(Val(FrmWindowStateString), FormWindowState)
        End If
    End Sub
    Private Sub ShowSourceFiles()
        Try
            Dim LocalFiles As New List(Of String)
            ComboSourceFiles.Items.Clear()
            For Each SourceFile In SourceFiles
                ' Local files are collected only so they can be listed in one message after
                ' loading.
                If MyLibs.SourceFiles.IsSourceFileLocal(SourceFile.ResourceFilename) Then LocalFiles.Add(SourceFile.ResourceFilename)
                ComboSourceFiles.Items.Add(SourceFile.ResourceFilename)
                ' A duplicate ResourceFilename shares one cached entry with the earlier file.
                SourceData(SourceFile.ResourceFilename) = MyLibs.SourceFiles.GetResource(SourceFile.ResourceFilename)
            Next
            ' Selecting index 0 raises SelectedIndexChanged, which shows the first file. This
            ' happens after the loop, so every cache entry already exists when ShowSourceFile
            ' reads it.
            If ComboSourceFiles.Items.Count > 0 Then ComboSourceFiles.SelectedIndex = 0
            If LocalFiles.Count > 0 Then
                Dim TempString As String = "Local Source File(s) loaded:" + vbNewLine + vbNewLine
                For Each LocalFile As String In LocalFiles
                    TempString += LocalFile + vbNewLine
                Next
                MsgBox(TempString)
            End If
        Catch ex As Exception
            ' After any failure, the combo box is left empty, so nothing can be selected or saved.
            ComboSourceFiles.Items.Clear()
            BSave.Enabled = False
            MsgBox("There was an error while loading the source files.")
        End Try
    End Sub
    Private Sub ShowSourceFile(ByRef TempSourceFile As ClassSourceFile)
        LCategory.Text = TempSourceFile.Category.ToString.Replace("_", " ")
        LSCSFilename.Text = TempSourceFile.SCSFilename
        If TempSourceFile.Game <> EGame.NotSet Then
            LGame.Text = TempSourceFile.Game.ToString
        Else
            LGame.Text = ""
        End If
        ' ">>" in a description marks a line break.
        TDescription.Text = TempSourceFile.Description.Replace(">>", vbNewLine)
        ' Setting the text raises TextChanged, which writes the same text back into the cache and
        ' recomputes the Save button.
        TSourceFileData.Text = SourceData.Item(TempSourceFile.ResourceFilename)
    End Sub
    Private Sub UpdateInterface()
        ' Compares against the resource as it is stored now, so the button turns off again after a
        ' save or a restore.
        If SourceData.Item(SourceFiles(ComboSourceFiles.SelectedIndex).ResourceFilename) = MyLibs.SourceFiles.GetResource(SourceFiles(ComboSourceFiles.SelectedIndex).ResourceFilename) Then
            BSave.Enabled = False
        Else
            BSave.Enabled = True
        End If
    End Sub
    Public Sub New(ByVal TempSourceFiles As List(Of ClassSourceFile))
        ' This call is required by the designer.
        InitializeComponent()
        ' The caller's list object is used directly, so Save and RestoreOriginal act on the
        ' caller's items.
        SourceFiles = TempSourceFiles
    End Sub
    Private Sub FSourceFileEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RestoreFormSettings()
        ShowSourceFiles()
        ' Cleared last so that placement events raised while restoring settings do not overwrite
        ' the stored values.
        Loading = False
    End Sub
    Private Sub FSourceFileEditor_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        ' A minimized state is never stored, so the form is not reopened minimized.
        If MyData.Config IsNot Nothing And Me.WindowState <> FormWindowState.Minimized And Loading = False Then
            MyData.Config.SetData("FSourceFileEditor.WindowState", CType(Me.WindowState, Integer).ToString)
        End If
    End Sub
    Private Sub FSourceFileEditor_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' Only the normal state is stored, so a maximized size does not replace the normal size.
        If Me.WindowState = FormWindowState.Normal And MyData.Config IsNot Nothing And Loading = False Then
            MyData.Config.SetData("FSourceFileEditor.Size", Me.Size.Width.ToString + "," + Me.Size.Height.ToString)
        End If
    End Sub
    Private Sub FSourceFileEditor_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        If Me.WindowState = FormWindowState.Normal And MyData.Config IsNot Nothing And Loading = False Then
            MyData.Config.SetData("FSourceFileEditor.Location", Me.Location.X.ToString + "," + Me.Location.Y.ToString)
        End If
    End Sub
    Private Sub ComboSourceFiles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboSourceFiles.SelectedIndexChanged
        If ComboSourceFiles.SelectedIndex > -1 Then ShowSourceFile(SourceFiles(ComboSourceFiles.SelectedIndex))
    End Sub
    Private Sub BSave_Click(sender As Object, e As EventArgs) Handles BSave.Click
        For TempNum As Integer = 0 To SourceFiles.Count - 1
            ' Every file is checked, not just the selected one, so edits made to other files
            ' before switching are saved too.
            If SourceData.Item(SourceFiles(TempNum).ResourceFilename) <> MyLibs.SourceFiles.GetResource(SourceFiles(TempNum).ResourceFilename) Then
                SourceFiles(TempNum).Save(SourceData.Item(SourceFiles(TempNum).ResourceFilename))
            End If
        Next
        UpdateInterface()
        MsgBox("Saved.")
    End Sub
    Private Sub BRestoreOriginalFile_Click(sender As Object, e As EventArgs) Handles BRestoreOriginalFile.Click
        If ComboSourceFiles.SelectedIndex > -1 Then
            SourceFiles(ComboSourceFiles.SelectedIndex).RestoreOriginal()
            ' The original is restored first, then the cache is reloaded from the original
            ' resource, so ShowSourceFile puts that text in the editor.
            SourceData.Item(SourceFiles(ComboSourceFiles.SelectedIndex).ResourceFilename) = MyLibs.SourceFiles.GetOriginalResource(SourceFiles(ComboSourceFiles.SelectedIndex).ResourceFilename)
            ShowSourceFile(SourceFiles(ComboSourceFiles.SelectedIndex))
            UpdateInterface()
        End If
    End Sub
    Private Sub TSourceFileData_TextChanged(sender As Object, e As EventArgs) Handles TSourceFileData.TextChanged
        If ComboSourceFiles.SelectedIndex > -1 Then
            ' The selected item's text is the ResourceFilename added in ShowSourceFiles, so it
            ' matches the cache key.
            SourceData.Item(ComboSourceFiles.SelectedItem.ToString) = TSourceFileData.Text
            UpdateInterface()
        End If
    End Sub
End Class
