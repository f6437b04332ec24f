''' <summary>
''' Lets the user choose which base trailers a paint job replaces, using two list boxes: candidates
''' offered for the trailer's type, and the current replace list. The form is built around a
''' paint-job object and filled once it becomes visible. The add and remove buttons change only the
''' list boxes until OK copies the replace list back into the object; Cancel closes without writing.
''' Double-clicking an entry in either list opens the texture named by that trailer's paint job mask
''' in a separate viewer.
''' </summary>
Public Class DAITrailersPaintJobsChooseReplaces

    Dim MyTrailer As ClassDataAITrailerPaintJob = Nothing
    ''' <summary>
    ''' Holds whatever the paint job's Replaces returned when the form was constructed.
    ''' </summary>
    Public Replaces As New List(Of String)

    ''' <summary>
    ''' Rebuilds both list boxes from the data source and the paint job, behind a working panel; if
    ''' the user cancels that panel, the form closes.
    ''' </summary>
    Private Sub ShowData()

        LTrailerName.Text = MyTrailer.Name

        ListAvailableBaseTrailers.Items.Clear()
        MyLibs.UI.StartWorkingPanel(0, True, Me, True)

        'List available base paint jobs
        For Each EachTrailer As String In MyData.Mods.AITrailersPaintJob.GetAvailableTrailersForReplace(MyTrailer.TrailerType)
            ListAvailableBaseTrailers.Items.Add(EachTrailer)
        Next

        ListReplaces.Items.Clear()
        For Each EachReplace As String In MyTrailer.Replaces
            ListReplaces.Items.Add(EachReplace)
        Next

        ' Checked only after both lists are filled, so a cancel takes effect once loading has
        ' finished.
        If MyLibs.UI.WorkCanceled Then
            Me.Close()
        End If

        MyLibs.UI.EndWorkingPanel()

    End Sub

    ''' <summary>
    ''' Loads the trailer's .sii definition from the base folder for the trailer type, reads
    ''' paint_job_mask, loads that tobj and opens its first listed file in a viewer; each missing
    ''' step reports an error instead.
    ''' </summary>
    Private Sub ShowTexture(TemTrailerName As String)

        MyLibs.UI.StartWorkingPanel(0, True, Me, True)

        Dim MySiiFile As New ClassSCSSIIFile
        MySiiFile.LoadFromEntry(MyData.SCS.BaseFolders(MyTrailer.TrailerType, ClassSCS.EGame.NotSet) & TemTrailerName & ".sii")

        Dim MaskName As String = ""
        If MySiiFile.DoesKeywordExist("paint_job_mask") Then
            MaskName = MySiiFile.GetKeywordValue("paint_job_mask")
        End If

        If MaskName <> "" Then
            ' The first character of the mask value is dropped before lookup, so "/m.tobj" is
            ' looked up as "m.tobj". The empty check above keeps Substring(1) from throwing.
            Dim MaskEntry As ClassSCSBaseEntry = MyData.SCS.BaseFiles.GetEntry(MaskName.Substring(1))

            If Not (MaskEntry Is Nothing) Then
                Dim MyTobjFile As New ClassSCSTobjFile
                MyTobjFile.LoadFromBytes(MaskEntry.GetExtractedData)
                If MyTobjFile.Files.Count > 0 Then

                    ' Only the first file listed in the tobj is shown, also with its first
                    ' character removed.
                    Dim BaseTextureEntry As ClassSCSBaseEntry = MyData.SCS.BaseFiles.GetEntry(MyTobjFile.Files(0).Substring(1))
                    MyLibs.UI.EndWorkingPanel()

                    Dim MyForm As New FSCSBaseItemViewer(MyTobjFile.Files(0).Substring(1), BaseTextureEntry)
                    MyForm.Show()
                Else
                    'Show error
                    MyLibs.UI.ShowError("DAITrailersPaintJobsChooseReplaces.ShowTexture: Tobj contains no files: " & MaskName.Substring(1))
                End If
            Else
                'Show error
                MyLibs.UI.ShowError("DAITrailersPaintJobsChooseReplaces.ShowTexture: Tobj entry not found: " & MaskName.Substring(1))
            End If
        Else
            'Show error
            MyLibs.UI.ShowError("DAITrailersPaintJobsChooseReplaces.ShowTexture: Could not get tobj file name in file: " & vbCrLf & MyData.SCS.BaseFolders(MyTrailer.TrailerType, ClassSCS.EGame.NotSet) & TemTrailerName & ".sii")
        End If

        MyLibs.UI.EndWorkingPanel()

    End Sub

    Public Sub New(ByRef TempTrailer As ClassDataAITrailerPaintJob)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MyTrailer = TempTrailer

        Replaces = MyTrailer.Replaces

    End Sub

    ''' <summary>
    ''' Shows the form and pumps messages until it is visible, so the working panel started by
    ''' ShowData appears over a displayed form.
    ''' </summary>
    Private Sub DAITrailersPaintJobsChooseReplaces_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Show()

        Do While Me.Visible = False
            Application.DoEvents()
        Loop

        ShowData()

    End Sub

    Private Sub BAddToReplaces_Click(sender As Object, e As EventArgs) Handles BAddToReplaces.Click

        If ListAvailableBaseTrailers.SelectedItems.Count > 0 Then
            ' Selected items are gathered first and removed afterwards, because removing them
            ' while enumerating SelectedItems would change the collection being walked.
            Dim TemList As New List(Of String)
            For Each EachSelectedItem In ListAvailableBaseTrailers.SelectedItems
                ListReplaces.Items.Add(EachSelectedItem.ToString)
                TemList.Add(EachSelectedItem.ToString)
            Next
            ' Remove takes the first item equal to the string, so each duplicate name loses only
            ' one entry.
            For Each Tem As String In TemList
                ListAvailableBaseTrailers.Items.Remove(Tem)
            Next
        End If

    End Sub

    Private Sub BRemoveFromReplaces_Click(sender As Object, e As EventArgs) Handles BRemoveFromReplaces.Click

        If ListReplaces.SelectedItems.Count > 0 Then
            ' Mirrors the add button in the other direction, with the same two-pass removal.
            Dim TemList As New List(Of String)
            For Each EachSelectedItem In ListReplaces.SelectedItems
                ListAvailableBaseTrailers.Items.Add(EachSelectedItem.ToString)
                TemList.Add(EachSelectedItem.ToString)
            Next
            For Each Tem As String In TemList
                ListReplaces.Items.Remove(Tem)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Both lists open the same texture viewer, and nothing happens when no item is selected.
    ''' </summary>
    Private Sub ListReplaces_DoubleClick(sender As Object, e As EventArgs) Handles ListReplaces.DoubleClick
        If ListReplaces.SelectedItem IsNot Nothing Then
            ShowTexture(ListReplaces.SelectedItem.ToString)
        End If
    End Sub

    Private Sub ListAvailableBaseTrailers_DoubleClick(sender As Object, e As EventArgs) Handles ListAvailableBaseTrailers.DoubleClick
        If ListAvailableBaseTrailers.SelectedItem IsNot Nothing Then
            ShowTexture(ListAvailableBaseTrailers.SelectedItem.ToString)
        End If
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        ' The paint job's list is cleared and refilled in list box order, so it ends up matching
        ' exactly what the user left in ListReplaces.
        MyTrailer.Replaces.Clear()
        For Each EachReplace In ListReplaces.Items
            MyTrailer.Replaces.Add(EachReplace.ToString)
        Next

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub
    ''' <summary>
    ''' Leaves the paint job untouched, so list changes are discarded along with the form.
    ''' </summary>
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
