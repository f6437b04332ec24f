Imports System.IO
Imports System.Net

''' <summary>
''' Stand-in update server. Answers http://localhost/bem/remote.php?Command=GetSoftwareInfo with the
''' key=value lines of SoftwareInfo.txt beside it, joined by "&lt;br&gt;" as the program splits them.
''' Runs until Ctrl+C or kill.
''' </summary>
Module ModuleUpdateServer

    Sub Main()
        Dim TempInfoFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SoftwareInfo.txt")
        Dim TempListener As New HttpListener
        TempListener.Prefixes.Add("http://localhost:80/bem/")
        TempListener.Start()
        Do
            Dim TempContext As HttpListenerContext = TempListener.GetContext
            Dim TempAnswer As String = ""
            If TempContext.Request.Url.AbsolutePath = "/bem/remote.php" And TempContext.Request.QueryString("Command") = "GetSoftwareInfo" Then
                TempAnswer = String.Join("<br>", File.ReadAllLines(TempInfoFile).Where(Function(TempLine) Not TempLine.StartsWith("#")))
            Else
                TempContext.Response.StatusCode = 404
            End If
            Dim TempBytes As Byte() = Text.Encoding.UTF8.GetBytes(TempAnswer)
            TempContext.Response.OutputStream.Write(TempBytes, 0, TempBytes.Length)
            TempContext.Response.Close()
        Loop
    End Sub

End Module
