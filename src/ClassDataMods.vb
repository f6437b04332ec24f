''' <summary>
''' Data of the mods, stored in "Mods\" under the program data folder. The data objects are created
''' by Initialise, because some of them read MyData.Mods while they are built.
''' </summary>
Public Class ClassDataMods
    Public Enum EModType
        None
        Drivers
        Economy
        NewProfileMoneyXP
        UI
        MyCompanyLogo
        AITrailersPaintJobs
        Console
        ProfileCopyTool
        MultiMod
        ModConflict
        ConfigFile
        UVViewer
        TextureManager
        SCSFileManager
        ModelViewer
        MapEditorHelper
        GetKnownItems
        RGBValueConverter
    End Enum

    Public CurrentModType As EModType = EModType.None
    Public Drivers As ClassDataModsDrivers = Nothing
    Public Economy As ClassDataModsEconomy = Nothing
    Public NewProfile As ClassDataModsNewProfile = Nothing
    Public UI As ClassDataModsUI = Nothing
    Public CompanyLogo As ClassDataCompanyLogo = Nothing
    Public AITrailersPaintJob As ClassDataAITrailersPaintJobs = Nothing

    ''' <summary>
    ''' Ends with a backslash, so callers append names directly.
    ''' </summary>
    Public ReadOnly Property Path As String
        Get
            Return MyData.Path & "Mods\"
        End Get
    End Property

    ''' <summary>
    ''' MyData.Mods must be set before this runs: the company logo and the driver libraries build
    ''' their paths from it.
    ''' </summary>
    Public Sub Initialise()
        Drivers = New ClassDataModsDrivers
        Economy = New ClassDataModsEconomy
        NewProfile = New ClassDataModsNewProfile
        UI = New ClassDataModsUI
        CompanyLogo = New ClassDataCompanyLogo
        AITrailersPaintJob = New ClassDataAITrailersPaintJobs

        Drivers.Initialise()
        CompanyLogo.Initialise()
    End Sub
End Class
