''' <summary>
''' Shows one SCS base entry, or an image, under the item's name in the viewer control that fits
''' it.
''' </summary>
Public Class FSCSBaseItemViewer

    ''' <summary>
    ''' DDS entries get the DDS viewer and the other entry types the text viewer, as
    ''' FExploreSCSBaseFile.ShowEntry chooses.
    ''' </summary>
    Public Sub New(ByVal TempName As String, ByRef TempEntry As ClassSCSBaseEntry)
        InitializeComponent()
        Me.Text = TempName
        If TempEntry.EntryDataType = ClassSCSBaseEntry.EEntryDataType.DDS Then
            Me.Controls.Add(New MyControlItemViewerDDS(TempEntry) With {.Dock = DockStyle.Fill})
        Else
            Me.Controls.Add(New MyControlItemViewerText(TempEntry) With {.Dock = DockStyle.Fill})
        End If
    End Sub

    Public Sub New(ByVal TempName As String, ByRef TempImage As Image)
        InitializeComponent()
        Me.Text = TempName
        Me.Controls.Add(New MyControlItemViewerImage(TempImage) With {.Dock = DockStyle.Fill})
    End Sub

End Class
