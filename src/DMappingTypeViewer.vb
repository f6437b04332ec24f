''' <summary>
''' Shows the picture of each texture mapping type under its name, as the trailer's texture type
''' combo lists them, and the trailer size comparison picture.
''' </summary>
Public Class DMappingTypeViewer

    Private Sub DMappingTypeViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim TempNames As List(Of String) = MyLibs.General.GetEnumNames(GetType(ClassSCSTobjFile.EAddr))
        TempNames.Add("TrailerSizeComparison")

        ' Each picture is the resource named MappingType plus the name, e.g. MappingTypeClamp.
        For Each TempName As String In TempNames
            Dim TempGroup As New GroupBox With {.Text = TempName, .Size = New Size(290, 290)}
            TempGroup.Controls.Add(New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom, .Image = CType(MyLibs.SourceFiles.GetResource("MappingType" & TempName), Image)})
            FlowMaps.Controls.Add(TempGroup)
        Next
    End Sub

End Class
