''' <summary>
''' Converts one SCS model file chosen by the user into an output folder, then reports whether a
''' .pim file appeared there. It first warns that a single model lacks texture information, then
''' asks for the input file and the output folder. The chosen folder is saved in config as the
''' starting directory for the next open dialog.
''' </summary>
Public Class ClassToolSCSFileManagerConvert3DFilePrg

    Public Sub Start()
        MsgBox("Converting a single model will provide incomplete model information relating to textures.")
        Dim OpenFileDialog As New OpenFileDialog With {.DefaultExt = ".pmg",
                .CheckFileExists = True,
                .CheckPathExists = True,
                .Filter = "SCS Models|*.pmg;*.pmd",
                .InitialDirectory = MyData.Config.GetData("MyControlToolSCSFilesManagerMenu.LastOpenDirectory", My.Computer.FileSystem.SpecialDirectories.MyDocuments),
                .Title = "Choose a file to convert"}
        Dim DialogResult As DialogResult = OpenFileDialog.ShowDialog
        If DialogResult = DialogResult.OK Then
            ' The output dialog starts in the input file's folder, cut at its last backslash or
            ' slash.
            Dim FolderBrowserDialog As New FolderBrowserDialog With {.Description = "Choose the output folder",
                  .SelectedPath = OpenFileDialog.FileName.Substring(0, OpenFileDialog.FileName.LastIndexOfAny({"\"c, "/"c})),
                  .ShowNewFolderButton = True}
            Dim DialogResult2 As DialogResult = FolderBrowserDialog.ShowDialog
            If DialogResult2 = DialogResult.OK Then
                Dim OutputFolder As String = FolderBrowserDialog.SelectedPath
                ' A trailing backslash is added so output file names can be appended directly.
                If Not OutputFolder.EndsWith("\") Then : OutputFolder = OutputFolder & "\"
                End If
                ' The folder is stored without the added backslash, exactly as the dialog returned
                ' it.
                MyData.Config.SetData("MyControlToolSCSFilesManagerMenu.LastOpenDirectory", FolderBrowserDialog.SelectedPath)
                MyLibs.UI.StartWorkingPanel(1, False, Nothing, True)
                MyLibs.Files.ConverterPix.ConvertFile(OpenFileDialog.FileName, OutputFolder)
                MyLibs.UI.EndWorkingPanel()
                Dim TempFileName As String = OpenFileDialog.FileName
                TempFileName = MyLibs.Files.GetFileNoPath(TempFileName)
                ' Success is judged only by whether the expected output exists. For example,
                ' truck.pmd converted into out\ is checked as out\truck.pim.
                TempFileName = TempFileName.Substring(0, TempFileName.LastIndexOf("."))
                If IO.File.Exists(OutputFolder & TempFileName & ".pim") Then
                    MsgBox("Done.")
                Else
                    MsgBox("Conversion failed.")
                End If
            End If
        End If
    End Sub

End Class
