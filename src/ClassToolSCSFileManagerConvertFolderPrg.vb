''' <summary>
''' Asks for confirmation, then runs ConverterPix.ConvertFolder on the base folder inside a working
''' panel with a total of 100. The shown target drops the base path's last character and adds
''' "_exp", so "C:\base\" becomes "C:\base_exp".
''' </summary>
Public Class ClassToolSCSFileManagerConvertFolderPrg
    Public Sub Start()
        If MyData.SCS.BaseFolder(ClassSCS.EGame.NotSet, True) <> "" Then
            Dim TempTargetFolder As String = MyData.SCS.BaseFolder(ClassSCS.EGame.NotSet, True).Substring(0, MyData.SCS.BaseFolder(ClassSCS.EGame.NotSet, True).Length - 1) & "_exp"
            If MsgBox("This operation will create the following folder: " & vbCrLf & TempTargetFolder & vbCrLf & vbCrLf & "If the folder exists it and it's contents will be deleted." & vbCrLf & vbCrLf & "This operation may take a few minutes." & vbCrLf & vbCrLf & "Proceed?", vbYesNo) = MsgBoxResult.Yes Then
                MyLibs.UI.StartWorkingPanel(100, True, Nothing, True)
                MyLibs.Files.ConverterPix.ConvertFolder(MyData.SCS.BaseFolder(ClassSCS.EGame.NotSet, True))
                MyLibs.UI.EndWorkingPanel()
            End If
        End If
    End Sub
End Class
