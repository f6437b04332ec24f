' Holds one shared instance of each helper library class, reached through MyLibs across the
' program; Initialise prepares only the source-file helper.
Imports System.Drawing.Drawing2D
Public Class MyLibs
    Public Shared Model3D As New ClassLib3DModel
    Public Shared Files As New ClassLibFiles
    Public Shared General As New ClassLibGeneral
    Public Shared Graphics As New ClassLibGraphics
    Public Shared License As New ClassLibLicense
    Public Shared Math As New ClassLibMath
    Public Shared SCS As New ClassLibSCS
    Public Shared SCSExtractor As New ClassLibSCSExtractor
    Public Shared SourceFiles As New ClassLibSourceFiles
    Public Shared SteamWorkshop As New ClassLibSteamWorkshop
    Public Shared UI As New ClassLibUI
    Public Shared WebRemote As New ClassLibWebRemote

    Public Shared Sub Initialise()
        SourceFiles.Initialise()
    End Sub

End Class
