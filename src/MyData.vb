''' <summary>
''' Holds the program's shared data objects and its data folder under the user's Documents folder.
''' Initialise must run before any of them are used. It creates the folder, then creates and
''' initialises the configuration before building the SCS, mods and tools data. Mods is the only one
''' of those later objects that gets its own Initialise call.
''' </summary>
Public Class MyData

    Public Shared Res As New ClassDataResources
    Public Shared Config As ClassConfig = Nothing
    Public Shared Mods As ClassDataMods = Nothing
    Public Shared SCS As ClassSCS = Nothing
    Public Shared Tools As ClassDataTools = Nothing
    Public Shared ToolsForModders As ClassDataToolsForModders = Nothing

    'Defines the location and name of the program data folder to use.
    Public Shared Path As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & "Dradetix's Easy Modding Data" & "\"

    Public Shared ReadOnly Property RemoteResourcesFolder As String
        Get
            Return Path & "Remote Resources\"
        End Get
    End Property

    Public Shared Sub Initialise()
        If IO.Directory.Exists(Path) = False Then
            IO.Directory.CreateDirectory(Path)
        End If

        Config = New ClassConfig
        Config.Initialise()

        SCS = New ClassSCS()
        Mods = New ClassDataMods()
        Mods.Initialise()
        Tools = New ClassDataTools()
        ToolsForModders = New ClassDataToolsForModders

    End Sub


End Class
