Option Strict On
Option Explicit On

Imports System.IO

''' <summary>
''' Scans a chosen mod folder for .scs and .zip archives, optionally adds Steam Workshop items, and
''' passes both to ClassSCSModConflict.GetConflicts, which returns pairs of mods that share files.
''' Each pair is shown as a MyControlModConflictItem in FlowConflicts. The Start button drives the
''' whole run: GetModFiles fills Mods and NotZip, workshop items are loaded, conflicts are computed
''' under a working panel, and then results and unanalysed files are displayed. Mods and NotZip are
''' shared state rebuilt on every run. Loading keeps the checkbox handlers from saving settings
''' while Load assigns their initial values.
''' </summary>
Public Class MyControlToolModConflict

    ''' <summary>
    ''' Stays True until Load finishes, so the CheckedChanged events raised by the initial checkbox
    ''' assignments are ignored.
    ''' </summary>
    Private Loading As Boolean = True
    Private ModsPath As String = ""

    Private WorkshopInfo As ClassSteamWorkshopInfo = Nothing
    Private Mods As New List(Of ClassZipFile)
    Private NotZip As New List(Of String)

    Private Sub GetModFiles()
        Mods.Clear()
        NotZip.Clear()
        ' An empty path leaves both lists empty, so a run then considers only workshop items.
        If ModsPath = "" Then Exit Sub

        Dim Files As List(Of String) = Directory.GetFiles(ModsPath).ToList
        ' The progress total counts every file in the folder, and the increment below runs for
        ' each one, including files skipped for their extension.
        MyLibs.UI.AddToWorkProgressTotal(Files.Count)
        For Each File As String In Files
            If File.ToLower.EndsWith(".scs") Or
                File.ToLower.EndsWith(".zip") Then
                ' A file with the right extension that is not a zip, or an archive with no
                ' entries, goes to NotZip so it is reported as not analysed instead of being
                ' dropped.
                If ClassZipFile.IsFileZipFile(File) Then
                    Dim mod0 As New ClassZipFile
                    mod0.OpenFile(File)
                    If mod0.Files.Count > 0 Then
                        Mods.Add(mod0)
                    Else
                        NotZip.Add(File)
                    End If
                    ' Only the entry list is needed here, so the archive is closed right after
                    ' listing, while the object itself stays in Mods.
                    mod0.CloseFile()
                Else
                    NotZip.Add(File)
                End If
            End If
            MyLibs.UI.IncreaseWorkProgressValue(1)
        Next
    End Sub

    Private Sub ShowConflicts(ByRef TempConflicts As List(Of ClassSCSModConflict))
        ' Copying to a list first lets each old control be disposed without changing the
        ' collection being iterated.
        For Each old As Control In FlowConflicts.Controls.Cast(Of Control).ToList()
            old.Dispose()
        Next
        FlowConflicts.Controls.Clear()

        FlowConflicts.SuspendLayout()

        For Each Conflict In TempConflicts
            Dim ctrl As New MyControlModConflictItem(Conflict.ModA, Conflict.ModB, Conflict.ConflictFiles)
            FlowConflicts.Controls.Add(ctrl)
        Next

        ' The cast holds because this method adds only MyControlModConflictItem controls; each is
        ' stretched to the panel width minus 30, and Resize repeats this.
        For Each ctrl As MyControlModConflictItem In FlowConflicts.Controls
            ctrl.Size = New Size(FlowConflicts.Width - 30, ctrl.Height)
        Next

        FlowConflicts.ResumeLayout()
    End Sub

    Private Sub AddWorkshopFilesToNotAnalyzed()
        For Each item In WorkshopInfo.Items
            If item.IsNotZip Then NotZip.Add(item.Filename)
        Next
    End Sub

    Private Sub ShowNotAnalyzed()
        TNotAnalysed.Text = ""
        For Each item In NotZip
            TNotAnalysed.Text &= item & vbNewLine
        Next
    End Sub

    Private Sub MyControlToolModConflict_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PanelNotAnalysed.Visible = False

        ModsPath = MyData.SCS.ModFolder(ClassSCS.EGame.NotSet)
        If Not ModsPath.EndsWith("\") Then ModsPath &= "\"
        TPath.Text = ModsPath

        ChIncludeWorkshopMods.Checked = CBool(MyData.Config.GetData("MyControlToolModConflict.IncludeWorkshopMods", "True"))
        ChIncludeBaseFiles.Checked = CBool(MyData.Config.GetData("MyControlToolModConflict.IncludeBaseFiles", "False"))
        ' When no workshop folder is found, the checkbox is disabled but keeps its saved value.
        ChIncludeWorkshopMods.Enabled = (ClassSteamWorkshopInfo.SteamWorkshopFolder(ClassSCS.EGame.NotSet, True) <> "")

        Loading = False
    End Sub


    Private Sub MyControlToolModConflict_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        For Each ctrl As MyControlModConflictItem In FlowConflicts.Controls
            ctrl.Size = New Size(FlowConflicts.Width - 30, ctrl.Height)
        Next
    End Sub

    Private Sub BBrowse_Click(sender As Object, e As EventArgs) Handles BBrowse.Click
        Dim Dialog As New FolderBrowserDialog With {
            .SelectedPath = TPath.Text,
            .ShowNewFolderButton = True
        }
        If Dialog.ShowDialog(Me) = DialogResult.OK Then
            ModsPath = Dialog.SelectedPath
            TPath.Text = ModsPath
        End If
    End Sub

    Private Sub BStart_Click(sender As Object, e As EventArgs) Handles BStart.Click
        MyLibs.UI.StartWorkingPanel(0, True, Nothing, True)

        GetModFiles()

        ' Workshop items count only if the folder exists and the box is checked; otherwise
        ' WorkshopInfo is built from an empty id, so it is never Nothing when its Items are read
        ' below.
        If ClassSteamWorkshopInfo.SteamWorkshopFolder(ClassSCS.EGame.NotSet, True) <> "" And ChIncludeWorkshopMods.Checked Then
            WorkshopInfo = New ClassSteamWorkshopInfo(MyLibs.SteamWorkshop.GetAppID(ClassSCS.EGame.NotSet))
            ' Workshop items flagged IsNotZip join the archives already collected in NotZip by the
            ' folder scan.
            AddWorkshopFilesToNotAnalyzed()
        Else
            WorkshopInfo = New ClassSteamWorkshopInfo("")
        End If

        Dim TempConflicts As List(Of ClassSCSModConflict) =
            ClassSCSModConflict.GetConflicts(WorkshopInfo.Items, Mods, ChIncludeBaseFiles.Checked)

        MyLibs.UI.EndWorkingPanel()

        ' A cancelled run leaves the previous results and the not-analysed panel as they were.
        If MyLibs.UI.WorkCanceled = False Then
            If TempConflicts.Count > 0 Then
                ShowConflicts(TempConflicts)
            Else
                For Each old As Control In FlowConflicts.Controls.Cast(Of Control).ToList()
                    old.Dispose()
                Next
                FlowConflicts.Controls.Clear()
                MsgBox("No mod conflicts found.")
            End If
            If NotZip.Count > 0 Then
                PanelNotAnalysed.Visible = True
                ShowNotAnalyzed()
            Else
                PanelNotAnalysed.Visible = False
            End If
        End If

        ' Mods is emptied after every run so the archive objects are not held, while NotZip
        ' remains until the next scan.
        Mods.Clear()
    End Sub

    Private Sub ChIncludeWorkshopMods_CheckedChanged(sender As Object, e As EventArgs) Handles ChIncludeWorkshopMods.CheckedChanged
        If Loading Then Exit Sub
        MyData.Config.SetData("MyControlToolModConflict.IncludeWorkshopMods", ChIncludeWorkshopMods.Checked.ToString)
    End Sub

    Private Sub ChIncludeBaseFiles_CheckedChanged(sender As Object, e As EventArgs) Handles ChIncludeBaseFiles.CheckedChanged
        If Loading Then Exit Sub
        MyData.Config.SetData("MyControlToolModConflict.IncludeBaseFiles", ChIncludeBaseFiles.Checked.ToString)
    End Sub
End Class
