''' <summary>
''' Keeps the driver libraries and driver mods under one Drivers folder beneath the mods path. It
''' creates that folder before any save and forwards packing progress from a mod while its base
''' content is generated. Initialise must run before the UID, save or library calls, because
''' AllLibraries and AllMods start as Nothing.
''' </summary>
Public Class ClassDataModsDrivers
    Public AllLibraries As ClassDataModsDriversLibraries = Nothing
    Public AllMods As ClassDataModsDriversMods = Nothing

    Public ReadOnly Property Path As String
        Get
            Return MyData.Mods.Path & "Drivers\"
        End Get
    End Property

    Public ReadOnly Property BasePath As String
        Get
            Return MyData.Mods.Path & "Drivers\Base\"
        End Get
    End Property

    Public Event PackingProgress(TempPercent As Integer)

    Private Sub PackingProgress_EventHandler(ByVal TempPercent As Integer)
        RaiseEvent PackingProgress(TempPercent)
    End Sub

    Public Sub Initialise()
        AllLibraries = New ClassDataModsDriversLibraries
        AllLibraries.Initialise()
        AllMods = New ClassDataModsDriversMods
        AllMods.Initialise()
    End Sub

    ''' <summary>
    ''' Returns the smallest non-negative UID not used by any driver in the loaded libraries; with
    ''' UIDs 0, 1 and 3 in use the loop stops at 2, and with none in use it returns 0.
    ''' </summary>
    Public Function GetNewDriverUID() As Integer
        Dim RetVal As Integer = -1
        Dim TempList As New List(Of Integer)

        AllLibraries.GetAllUIDs(TempList)

        RetVal = 0
        Do While TempList.Contains(RetVal)
            RetVal += 1
        Loop

        Return RetVal
    End Function

    Public Sub SaveAll()
        If Not IO.Directory.Exists(Path) Then
            IO.Directory.CreateDirectory(Path)
        End If

        AllLibraries.Save()
        AllMods.Save()
    End Sub

    Public Sub SaveLibraries()
        If Not IO.Directory.Exists(Path) Then
            IO.Directory.CreateDirectory(Path)
        End If

        AllLibraries.Save()
    End Sub

    Public Sub SaveMods()
        If Not IO.Directory.Exists(Path) Then
            IO.Directory.CreateDirectory(Path)
        End If

        AllMods.Save()
    End Sub

    Public Sub GenerateBaseContent(ByRef TempMod As ClassDataModsDriversMod, ByVal TempGame As ClassSCS.EGame, ByVal TempBasePath As String, ByVal TempAddMissingDrivers As Boolean)

        ' The handler is attached only for the duration of this call, so progress from this mod is
        ' re-raised as this object's PackingProgress event.
        AddHandler TempMod.PackingProgress, AddressOf PackingProgress_EventHandler
        If Not IO.Directory.Exists(TempBasePath) Then
            IO.Directory.CreateDirectory(TempBasePath)
        End If
        TempMod.GenerateBaseContent(TempBasePath, TempAddMissingDrivers)
        RemoveHandler TempMod.PackingProgress, AddressOf PackingProgress_EventHandler
    End Sub

End Class
