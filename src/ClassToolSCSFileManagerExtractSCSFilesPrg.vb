''' <summary>
''' Shows the SCS extraction screen with a button back to the SCS Files Manager menu.
''' ExtractSCSFiles passes the list and target path straight to MyLibs.SCSExtractor, adding no
''' progress or error handling of its own.
''' </summary>
Public Class ClassToolSCSFileManagerExtractSCSFilesPrg
    'The menu button
    Private MenuButton As New MyControlMenuButton("SCS Files Manager &Menu", Nothing) With {.Dock = DockStyle.Right}

    'Return to the SCS Files Manager menu
    Private Sub ModsMenuButtonClicked_EventHandler(ByRef TempMenuButton As MyControlMenuButton)
        RemoveHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ReturnToSCSFilesManagerMenu()
    End Sub

    Public Sub Start()
        AddHandler MenuButton.MenuButtonClicked, AddressOf ModsMenuButtonClicked_EventHandler
        MyLibs.UI.ShowControl(New MyControlToolSCSFilesManagerExtractSCSFiles, MenuButton)
    End Sub

    Public Sub ExtractSCSFiles(TempFiles As List(Of String), TempBasePath As String)
        MyLibs.SCSExtractor.ExtractSCSFiles(TempFiles, TempBasePath)
    End Sub
End Class
