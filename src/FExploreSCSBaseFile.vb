''' <summary>
''' Form that browses a ClassSCSBaseFile's entries grouped by data type and shows the selected entry
''' in a text or DDS viewer docked in PanelViewer. On load, ShowData groups the entries and fills
''' ComboEntryType. Choosing a type fills ListEntries with entry hashes, and choosing a hash passes
''' that entry to a viewer. Selecting the first item in each list starts the next step, so one load
''' ends with the first entry of the first type on screen. Window location, size and state are saved
''' to MyData.Config as they change and restored on load, with the Loading flag keeping the restore
''' from being written back.
''' </summary>
Public Class FExploreSCSBaseFile
#Region "Properties"
    ''' <summary>
    ''' Stays True until the first ShowData finishes, so the move, resize and state handlers do not
    ''' save the values RestoreFormSettings is applying.
    ''' </summary>
    Private Loading As Boolean = True
    Private BaseFile As ClassSCSBaseFile = Nothing
#End Region
#Region "Methods"
    ''' <summary>
    ''' Runs inside the working panel; if the user cancels during DetermineEntriesDataTypes, the
    ''' combo stays empty and Load then closes the form.
    ''' </summary>
    Private Sub ShowData()
        MyLibs.UI.StartWorkingPanel(0, True, Me, True)

        ComboEntryType.Items.Clear()
        BaseFile.DetermineEntriesDataTypes()

        If MyLibs.UI.WorkCanceled = False Then
            For Each TempDataType In BaseFile.EntriesByDataType
                ComboEntryType.Items.Add(TempDataType.Key)
            Next
            If ComboEntryType.Items.Count > 0 Then
                ' Setting the index raises ComboEntryType_SelectedIndexChanged, which fills
                ' ListEntries.
                ComboEntryType.SelectedIndex = 0
            End If
        End If

        MyLibs.UI.EndWorkingPanel()
    End Sub
    Private Sub ShowEntries(TempKey As ClassSCSBaseEntry.EEntryDataType)
        ListEntries.Items.Clear()

        For Each Entry In BaseFile.EntriesByDataType(TempKey)
            ListEntries.Items.Add(Entry.Data.Hash.ToString)
        Next

        If ListEntries.Items.Count > 0 Then
            ' Likewise raises ListEntries_SelectedIndexChanged, so the first entry is shown.
            ListEntries.SelectedIndex = 0
        End If
    End Sub
    Private Sub ShowEntry(TempHash As String)
        ' The hash is parsed from the list's selected item text, and each item is a hash written
        ' with ToString in ShowEntries.
        Dim Temp As ClassSCSBaseEntry = BaseFile.GetEntry(ULong.Parse(ListEntries.SelectedItem.ToString))
        If Temp IsNot Nothing Then
            ' For example, an uncompressed size of 1234567 shows as 1,234,567 bytes, and zero
            ' shows as 0 because of the final 0 placeholder.
            LBytesSize.Text = Temp.Data.UncompressedSize.ToString("###,###,##0") & " bytes"

            ' Each text-like type jumps to the text viewer and DDS jumps to the image viewer; any
            ' other type shows a message and returns without touching the panel.
            Select Case Temp.EntryDataType
                Case ClassSCSBaseEntry.EEntryDataType.Unknown
                    GoTo JumpTextViewer
                Case ClassSCSBaseEntry.EEntryDataType.City_Data
                    GoTo JumpTextViewer
                Case ClassSCSBaseEntry.EEntryDataType.Folders_Files
                    GoTo JumpTextViewer
                Case ClassSCSBaseEntry.EEntryDataType.Material
                    GoTo JumpTextViewer
                Case ClassSCSBaseEntry.EEntryDataType.Sii
                    GoTo JumpTextViewer
                Case ClassSCSBaseEntry.EEntryDataType.Sui
                    GoTo JumpTextViewer
                Case ClassSCSBaseEntry.EEntryDataType.DDS
                    GoTo JumpDDSImage
                Case Else
                    MsgBox("Unknown item type: " & Temp.EntryDataType.ToString)
                    Exit Sub
            End Select

JumpTextViewer:
            ' The panel holds one viewer at a time. A viewer of the matching type is reused
            ' through ShowData; otherwise the old one is disposed before the new one is docked.
            If PanelViewer.Controls.Count > 0 Then
                If PanelViewer.Controls(0).GetType.ToString.Contains("MyControlItemViewerText") Then
                    CType(PanelViewer.Controls(0), MyControlItemViewerText).ShowData(Temp)
                Else
                    PanelViewer.Controls(0).Dispose()
                    PanelViewer.Controls.Clear()
                    PanelViewer.Controls.Add(New MyControlItemViewerText(Temp) With {.Dock = DockStyle.Fill})
                End If
            Else
                PanelViewer.Controls.Add(New MyControlItemViewerText(Temp) With {.Dock = DockStyle.Fill})
            End If

            Exit Sub
JumpDDSImage:
            If PanelViewer.Controls.Count > 0 Then
                If PanelViewer.Controls(0).GetType.ToString.Contains("MyControlItemViewerDDS") Then
                    CType(PanelViewer.Controls(0), MyControlItemViewerDDS).ShowData(Temp)
                Else
                    PanelViewer.Controls(0).Dispose()
                    PanelViewer.Controls.Clear()
                    PanelViewer.Controls.Add(New MyControlItemViewerDDS(Temp) With {.Dock = DockStyle.Fill})
                End If
            Else
                PanelViewer.Controls.Add(New MyControlItemViewerDDS(Temp) With {.Dock = DockStyle.Fill})
            End If
        Else
            MsgBox("Could not get the selected item.")
        End If
    End Sub
    Private Sub RestoreFormSettings()
        Me.StartPosition = FormStartPosition.Manual 'The location will set the form's window, if set after weird issues pop-up
        Dim TempString As String = MyData.Config.GetData("FExploreSCSBaseFile.Location", "")
        If TempString <> "" Then
            ' Val reads the leading number and stops at the comma, so a stored value of 120,45
            ' gives X 120 and Y 45.
            Me.Location = New Point(Val(TempString), Val(TempString.Substring(TempString.IndexOf(",") + 1)))
        End If
        TempString = MyData.Config.GetData("FExploreSCSBaseFile.Size", "")
        If TempString <> "" Then
            Me.Size = New Point(Val(TempString), Val(TempString.Substring(TempString.IndexOf(",") + 1)))
        End If
        TempString = MyData.Config.GetData("FExploreSCSBaseFile.WindowState", "")
        If TempString <> "" Then
            ' The state is stored as its integer value by the ClientSizeChanged handler.
            Me.WindowState = Val(TempString)
        End If
    End Sub
#End Region
#Region "New"
    Public Sub New(ByRef TempBaseFile As ClassSCSBaseFile)
        InitializeComponent() 'This call is required by the designer.
        Me.BaseFile = TempBaseFile
    End Sub
#End Region
#Region "Form"
    Private Sub FExploreSCSBaseFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LBytesSize.Text = ""

        ' The form is shown and placed first, and DoEvents is pumped until it is visible, so the
        ' window is on screen before ShowData runs.
        Show()
        RestoreFormSettings()

        'Waiting for all the form events to run.
        Do Until Me.Visible
            Application.DoEvents()
        Loop

        ShowData()

        Loading = False

        If MyLibs.UI.WorkCanceled Then
            Close()
        End If
    End Sub
    Private Sub FExploreSCSBaseFile_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        ' This handler never writes Minimized, so the restored state is never minimized.
        If MyData.Config IsNot Nothing And Me.WindowState <> FormWindowState.Minimized And Loading = False Then
            MyData.Config.SetData("FExploreSCSBaseFile.WindowState", CInt(Me.WindowState).ToString)
        End If
    End Sub
    Private Sub FExploreSCSBaseFile_ResizeEnd(sender As Object, e As EventArgs) Handles MyBase.ResizeEnd
        ' Only the size and location in the normal state are saved, so maximizing does not
        ' overwrite them.
        If Me.WindowState = FormWindowState.Normal And MyData.Config IsNot Nothing And Loading = False Then
            MyData.Config.SetData("FExploreSCSBaseFile.Size", Me.Size.Width.ToString & "," & Me.Size.Height.ToString)
        End If
    End Sub
    Private Sub FExploreSCSBaseFile_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        If Me.WindowState = FormWindowState.Normal And MyData.Config IsNot Nothing And Loading = False Then
            MyData.Config.SetData("FExploreSCSBaseFile.Location", Me.Location.X.ToString & "," & Me.Location.Y.ToString)
        End If
    End Sub
#End Region
#Region "Controls"
    Private Sub ComboEntryType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboEntryType.SelectedIndexChanged
        If ComboEntryType.SelectedIndex > -1 Then
            ' The combo holds the data type keys, and their text is turned back into an
            ' EEntryDataType with EEntryDataTypeValueFromString.
            ShowEntries(ClassSCSBaseEntry.EEntryDataTypeValueFromString(ComboEntryType.SelectedItem.ToString))
        End If
    End Sub
    Private Sub ListEntries_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListEntries.SelectedIndexChanged
        If ListEntries.SelectedIndex > -1 Then
            ShowEntry(ListEntries.SelectedItem.ToString)
        End If
    End Sub
#End Region
End Class
