Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.IO

Public Class MyControlToolMultiMod

    Dim MyModInfo As ClassModInfo = Nothing
    Dim ModInfoControl As MyControlModInformation = Nothing

#Region "Mod File"

    ''' <summary>
    ''' The source control keeps its AddToMulti handler. Only the clone gets a RemoveFromMulti
    ''' handler.
    ''' </summary>
    Private Sub AddToMultiClicked_EventHandler(ByRef TempControl As MyControlToolMultiModModFile)
        'change the button of the clicked control to already added
        TempControl.ModType = MyControlToolMultiModModFile.EModType.AlreadyInMulti


        'Add a copy in the selected mods
        Dim NewControl As MyControlToolMultiModModFile = TempControl.Clone
        NewControl.ModType = MyControlToolMultiModModFile.EModType.RemoveFromMulti
        AddHandler NewControl.RemoveFromMultiClicked, AddressOf RemoveFromMultiClicked_EventHandler
        FlowSelectedMods.Controls.Add(NewControl)
        'Show the new control if needed
        FlowSelectedMods.ScrollControlIntoView(NewControl)
    End Sub

    Private Sub RemoveFromMultiClicked_EventHandler(ByRef TempControl As MyControlToolMultiModModFile)

        'remove the event handler
        RemoveHandler TempControl.RemoveFromMultiClicked, AddressOf RemoveFromMultiClicked_EventHandler
        'Remove the control from the selected mods flow
        FlowSelectedMods.Controls.Remove(TempControl)
        'change the button type of the already added mod
        Dim ControlOfModFiles As MyControlToolMultiModModFile = GetControlInModFiles(TempControl.Filename)
        ' Nothing when the removed mod comes from a folder other than the one currently shown.
        If ControlOfModFiles IsNot Nothing Then
            ControlOfModFiles.ModType = MyControlToolMultiModModFile.EModType.AddToMulti
        End If
    End Sub

    Private Sub ShowModFiles(ByVal TempPath As String)

        'Get the mod
        If TempPath <> "" Then
            ' The trailing backslash keeps TPath in folder form. An empty path changes nothing and
            ' leaves the current list in place.
            If Not TempPath.EndsWith("\") Then
                TempPath = TempPath & "\"
            End If
            TPath.Text = TempPath

            'Remove all old controls
            For Each TempControl In FlowModFiles.Controls
                ' Every control in FlowModFiles is assumed to be a MyControlToolMultiModModFile,
                ' or the cast throws. Handlers are detached so the cleared controls no longer call
                ' back into this pane.
                RemoveHandler DirectCast(TempControl, MyControlToolMultiModModFile).AddToMultiClicked, AddressOf AddToMultiClicked_EventHandler
            Next
            Dim OldControls(FlowModFiles.Controls.Count - 1) As Control
            FlowModFiles.Controls.CopyTo(OldControls, 0)
            FlowModFiles.Controls.Clear()
            For Each OldControl As MyControlToolMultiModModFile In OldControls
                Dim OldIcon As Image = OldControl.PicModIcon.Image
                OldControl.Dispose()
                If OldIcon IsNot Nothing Then OldIcon.Dispose()
            Next
            FlowModFiles.SuspendLayout()
            General.SetWaitCursor()

            'Get the files
            Dim AllFiles As List(Of String) = Directory.GetFiles(TempPath).ToList
            ' The progress total counts every file in the folder. The value is increased once per
            ' file, including files that are skipped.
            UI.StartWorkingPanel(AllFiles.Count, False, Nothing, True)


            For Each TempFilename As String In AllFiles
                ' The extension check ignores case. IsFileZipFile then checks the content, and
                ' archives without Manifest.sii are skipped without a message.
                If TempFilename.ToLower.EndsWith(".scs") Or TempFilename.ToLower.EndsWith(".zip") Then
                    If ClassZipFile.IsFileZipFile(TempFilename) Then
                        Dim TempZipFile As New ClassZipFile
                        TempZipFile.OpenFile(TempFilename)


                        'Make sure that the file has a manifest
                        If TempZipFile.ContainsFile("Manifest.sii") Then
                            Dim TempManifest As New ClassSCSManifest
                            TempManifest.LoadFromText(TempZipFile.GetText("Manifest.sii"))

                            'Get the preview icon
                            Dim TempPreviewImage As Image = Nothing
                            If TempManifest.Icon <> "" Then
                                TempPreviewImage = TempZipFile.GetImage(TempManifest.Icon)
                            End If
                            'Create the control
                            Dim TempControlToolMyMultiModModFile As New MyControlToolMultiModModFile(TempPreviewImage, TempManifest.DisplayName, TempFilename, TempManifest.PackageVersion)

                            'Set the right button type
                            If IsModFileInMulti(TempFilename) = False Then
                                TempControlToolMyMultiModModFile.ModType = MyControlToolMultiModModFile.EModType.AddToMulti
                            Else
                                TempControlToolMyMultiModModFile.ModType = MyControlToolMultiModModFile.EModType.AlreadyInMulti
                            End If


                            'Add an event handler for the add to multi click
                            AddHandler TempControlToolMyMultiModModFile.AddToMultiClicked, AddressOf AddToMultiClicked_EventHandler
                            'Add it to the flow
                            FlowModFiles.Controls.Add(TempControlToolMyMultiModModFile)

                        End If
                        'Close the zip file
                        TempZipFile.CloseFile()

                    End If

                End If

                'Increase work counter
                UI.IncreaseWorkProgressValue(1)
            Next
            FlowModFiles.ResumeLayout()
            UI.EndWorkingPanel()
            General.SetDefaultCursor()


        End If
    End Sub

#Region "Helpers"

    Private Sub ShowSelectedFiles()
        FlowSelectedMods.Controls.Clear()
        FlowSelectedMods.SuspendLayout()
        General.SetWaitCursor()


        ' Entries with an unsupported extension or no Manifest.sii are not shown. The next save or
        ' pack rebuilds the list from the panel, so those entries are dropped.
        For Each TempFilename In MyData.Tools.MultiMod.ModArchivesToPack
            If TempFilename.ToLower.EndsWith(".scs") Or TempFilename.ToLower.EndsWith(".zip") Then
                Dim TempZipFile As New ClassZipFile
                TempZipFile.OpenFile(TempFilename)


                'Make sure that the file has a manifest
                If TempZipFile.ContainsFile("Manifest.sii") Then
                    Dim TempManifest As New ClassSCSManifest
                    TempManifest.LoadFromText(TempZipFile.GetText("Manifest.sii"))

                    'Get the preview icon
                    Dim TempPreviewImage As Image = Nothing
                    If TempManifest.Icon <> "" Then
                        TempPreviewImage = TempZipFile.GetImage(TempManifest.Icon)
                    End If
                    'Create the control
                    Dim TempControlToolMyMultiModModFile As New MyControlToolMultiModModFile(TempPreviewImage, TempManifest.DisplayName, TempFilename, TempManifest.PackageVersion)

                    'Set the button Type
                    TempControlToolMyMultiModModFile.ModType = MyControlToolMultiModModFile.EModType.RemoveFromMulti

                    'Add an event handler for the remove from multi click
                    AddHandler TempControlToolMyMultiModModFile.RemoveFromMultiClicked, AddressOf RemoveFromMultiClicked_EventHandler

                    'Set the ModFile button to already added
                    Dim TempControlInModFiles As MyControlToolMultiModModFile = GetControlInModFiles(TempFilename)
                    If TempControlInModFiles IsNot Nothing Then
                        TempControlInModFiles.ModType = MyControlToolMultiModModFile.EModType.AlreadyInMulti
                    End If

                    'Add it to the flow
                    FlowSelectedMods.Controls.Add(TempControlToolMyMultiModModFile)

                End If
                'Close the zip file
                TempZipFile.CloseFile()

            End If
        Next
        FlowSelectedMods.ResumeLayout()
        General.SetDefaultCursor()

    End Sub

    Private Function IsModFileInMulti(ByVal TempFilename As String) As Boolean
        Dim Result As Boolean = False

        ' The file name comparison is exact and case-sensitive.
        For Each TempControl As MyControlToolMultiModModFile In FlowSelectedMods.Controls
            If TempControl.Filename = TempFilename Then
                Result = True
            End If
        Next

        Return Result
    End Function

    Private Function GetControlInModFiles(ByVal TempFilename As String) As MyControlToolMultiModModFile
        Dim Result As MyControlToolMultiModModFile = Nothing

        ' Returns Nothing when the file is not in the folder currently shown, and the last match
        ' if several controls share the name.
        For Each TempControl As MyControlToolMultiModModFile In FlowModFiles.Controls
            If TempControl.Filename = TempFilename Then
                Result = TempControl
            End If
        Next

        Return Result
    End Function

    Private Function GetFilenamesByHigherPriorityFirst() As List(Of String)
        Dim AllFilenamesInCorrectOrder As New List(Of String)

        ' The top-to-bottom order of the selected panel is the priority order. Files missing on
        ' disk are reported and left out, so the returned list can be shorter than the panel.
        For Each TempControl As MyControlToolMultiModModFile In FlowSelectedMods.Controls

            If File.Exists(TempControl.Filename) Then
                AllFilenamesInCorrectOrder.Add(TempControl.Filename)
            Else
                UI.ShowError("MyControlToolMultiMod: GetFilenamesByHigherPriorityFirst: File not found: " + TempControl.Filename)
            End If
        Next
        Return AllFilenamesInCorrectOrder
    End Function

    Private Function GetModNamesAndVersionByHigherPriorityFirst() As List(Of String)
        Dim AllModNames As New List(Of String)

        ' Lists every selected control, whether or not its file still exists, for example "Name
        ' (v. 1.2)".
        For Each TempControl As MyControlToolMultiModModFile In FlowSelectedMods.Controls
            AllModNames.Add(TempControl.ModDisplayName + " (v. " + TempControl.Version + ")")
        Next
        Return AllModNames
    End Function


#End Region

#End Region

#Region "UI"

    Private Sub MyControlToolMultiMod_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        'Create new modinfo
        MyModInfo = New ClassModInfo

        'Get the info from the multi mod
        MyModInfo.Load(MyData.Tools.MultiMod.Path + "\Mod Info " + MyData.SCS.CurrentGame.ToString + "\")
        'Add new image if needed.

        If MyModInfo.OriginalImage Is Nothing Then
            MyModInfo.OriginalImage = New ClassOriginalImage(MyData.Tools.MultiMod.Path + "\Mod Info " + MyData.SCS.CurrentGame.ToString + "\", "", ClassOriginalImage.EImageType.Jpg)
        End If

        ' The mod info for the multi mod is kept in a separate "Mod Info" folder for each game,
        ' named after CurrentGame.
        ModInfoControl = New MyControlModInformation(MyModInfo, MyData.Tools.MultiMod.Path + "\Mod Info " + MyData.SCS.CurrentGame.ToString + "\") With {.Dock = DockStyle.Top}

        Me.Controls.Add(New MyControlModInfoWrapper(ModInfoControl, Me))

        ' ShowModFiles runs while the selected panel is still empty, so every file starts as
        ' AddToMulti. ShowSelectedFiles then switches the matching ones to AlreadyInMulti.
        Dim TempPath As String = MyData.SCS.ModFolder(ClassSCS.EGame.NotSet)
        ShowModFiles(TempPath)

        'Get all the files already in the selected list
        MyData.Tools.MultiMod.Load(ClassSCS.EGame.NotSet)
        ShowSelectedFiles()
    End Sub

    Private Sub BBrowse_Click(sender As Object, e As EventArgs) Handles BBrowse.Click
        'Let the user choose the path
        Dim TempFolderBrowser As New FolderBrowserDialog With {.SelectedPath = TPath.Text, .ShowNewFolderButton = True}
        If TempFolderBrowser.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ShowModFiles(TempFolderBrowser.SelectedPath)
        End If
    End Sub


    Private Sub BPackMod_Click(sender As Object, e As EventArgs) Handles BPackMod.Click

        ' Compatibility, reset further down, is not part of this backup and keeps its new value.
        Dim OldDescription As String = MyModInfo.Description 'We need a backup as we're going to modify it

        ' The wait loop below pumps messages with DoEvents, so an enabled button could start a
        ' second pack from inside the first.
        BPackMod.Enabled = False

        'Get the files
        MyData.Tools.MultiMod.ModArchivesToPack = GetFilenamesByHigherPriorityFirst()

        'save the selected files for the multi mod in case you want to come back later
        MyData.Tools.MultiMod.Save(ClassSCS.EGame.NotSet)

        ' And save the new mod info
        MyModInfo.Save()

        ' Check if the new mod info is OK
        Dim Missing = MyModInfo.ValidateMod
        ' ValidateMod returns an empty string when nothing is missing; otherwise the returned text
        ' is shown to the user.
        If Missing = "" Then
            Dim OK As Boolean = True
            ' Is the mod already existing?
            If MyData.SCS.DoesModAlreadyExist(MyModInfo, MyData.SCS.CurrentGame) Then
                ' Choosing No packs nothing, but the selection and mod info have already been
                ' saved above.
                If MsgBox("A mod with this name already exists, do you want to replace it?", vbYesNo) = MsgBoxResult.Yes Then
                    OK = True
                Else
                    OK = False
                End If
            End If

            ' Write information about the mods that are included to the mod info
            If OK Then
                Me.Enabled = False

                ' The heading is added only once. The mod names are still appended each time,
                ' after any text already in the description.
                If Not MyModInfo.Description.Contains("This mod includes the following mods:") Then
                    If MyModInfo.Description <> "" Then
                        MyModInfo.Description = MyModInfo.Description + vbCrLf + vbCrLf
                    End If
                    MyModInfo.Description = MyModInfo.Description + "This mod includes the following mods:" + vbCrLf + vbCrLf
                End If

                MyModInfo.Compatibility = ClassModInfo.ECompatibility.NotSet

                For Each TempString In GetModNamesAndVersionByHigherPriorityFirst()
                    MyModInfo.Description = MyModInfo.Description + TempString + vbCrLf
                Next

                ' Start packing
                General.SetWaitCursor()
                MyCode.Main.Tools.MultiMod.StartPacking(MyModInfo, MyData.SCS.CurrentGame, "")
                General.SetDefaultCursor()

                ' The pane is re-enabled before the wait loop so the user can interact with it
                ' while the working panel is shown.
                Me.Enabled = True

                ' Check if the packing is canceled, CPU intensive...
                While (UI.WorkingPanelVisible)
                    Application.DoEvents()
                End While

                ' Print a message
                If Not UI.WorkCanceled Then
                    MsgBox("Mod is now ready to activate in " + MyData.SCS.CurrentGame.ToString + ".")
                Else
                    MsgBox("Mod packing canceled.")
                End If

            End If
        Else
            MsgBox("Could not pack the mod as there is missing information:" + vbCrLf + Missing)
        End If

        BPackMod.Enabled = True

        ' Only Description is restored here. The mod info was saved before the included-mods list
        ' was appended, so the list never reaches the saved info and is not appended twice on the
        ' next pack.
        MyModInfo.Description = OldDescription
    End Sub


    Private Sub BSave_Click(sender As Object, e As EventArgs) Handles BSave.Click

        BSave.Enabled = False

        'Get the files
        MyData.Tools.MultiMod.ModArchivesToPack = GetFilenamesByHigherPriorityFirst()

        'save the selected files for the multi mod
        MyData.Tools.MultiMod.Save(ClassSCS.EGame.NotSet)

        'And save the new mod info
        MyModInfo.Save()
        ' Re-enabled before the message box is shown.
        BSave.Enabled = True

        MsgBox("Saved.")
    End Sub

#End Region

End Class
