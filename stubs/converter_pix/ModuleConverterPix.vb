Imports System.IO

''' <summary>
''' Stand-in for converter_pix.exe. The stand-in game's .pmg holds .pim text and its .pmd holds .pit
''' text, so converting a model copies them under the new names.
''' "folder" converts every model under folder into folder_exp, printing "[...] = n%" lines;
''' "-b base -e export -m /name" converts base/name.pmg and .pmd into export/name.pim and .pit.
''' </summary>
Module ModuleConverterPix

    Sub Main(TempArgs As String())
        If TempArgs.Length = 1 Then
            Dim TempFolder As String = TempArgs(0)
            Dim TempFiles As String() = Directory.GetFiles(TempFolder, "*.pmg", SearchOption.AllDirectories).Concat(Directory.GetFiles(TempFolder, "*.pmd", SearchOption.AllDirectories)).ToArray
            For TempIndex As Integer = 0 To TempFiles.Length - 1
                ' GetFiles keeps the folder text as given, so the rest of the name is the relative path.
                ConvertModelFile(TempFiles(TempIndex), TempFolder & "_exp" & TempFiles(TempIndex).Substring(TempFolder.Length))
                Console.WriteLine("[converting] = " & ((TempIndex + 1) * 100 \ TempFiles.Length) & "%")
            Next
        Else
            ' TempArgs: -b base -e export -m /name
            Dim TempName As String = "/" & TempArgs(5).TrimStart("/"c)
            For Each TempExt As String In {".pmg", ".pmd"}
                ConvertModelFile(TempArgs(1).TrimEnd("\"c, "/"c) & TempName & TempExt, TempArgs(3).TrimEnd("\"c, "/"c) & TempName & TempExt)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies TempSource to TempTarget with .pmg turned into .pim and .pmd into .pit.
    ''' </summary>
    Private Sub ConvertModelFile(TempSource As String, TempTarget As String)
        TempTarget = TempTarget.Substring(0, TempTarget.Length - 2) & If(TempTarget.EndsWith("g"), "im", "it")
        Directory.CreateDirectory(Path.GetDirectoryName(TempTarget))
        File.Copy(TempSource, TempTarget, True)
    End Sub

End Module
