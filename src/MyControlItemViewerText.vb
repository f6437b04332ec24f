''' <summary>
''' Shows an entry's extracted bytes as text in TTextData, converting them with ByteArrayToString
''' and leaving the caret at the start.
''' </summary>
Public Class MyControlItemViewerText
    '####################################################################################################################
    Public Sub ShowData(ByRef TempEntry As ClassSCSBaseEntry)
        Dim tempdata As String = MyLibs.General.ByteArrayToString(TempEntry.GetExtractedData)
        ' Text with only LF endings is changed to CRLF, so a LF b becomes a CR LF b; text
        ' containing any CR is left unchanged.
        If tempdata.Contains(vbCr) = False And tempdata.Contains(vbLf) = True Then tempdata = tempdata.Replace(vbLf, vbCrLf)
        Me.TTextData.Text = tempdata

        Me.TTextData.Refresh()
        Me.TTextData.SelectionStart = 0
        Me.TTextData.SelectionLength = 0
    End Sub

    Public Sub New(ByRef TempEntry As ClassSCSBaseEntry)
        InitializeComponent()
        ShowData(TempEntry)
    End Sub
    '####################################################################################################################
End Class
