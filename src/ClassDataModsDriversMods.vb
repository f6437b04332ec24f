''' <summary>
''' Keeps the list of driver mods, one for each subfolder of the drivers "Mods\" folder. Load
''' rebuilds the list from those folders, and each mod loads its own data after it is created.
''' RemoveMod sets the Deleted flag on a mod and moves it to a separate list, and Save calls Save on
''' both active and removed mods. Load clears the removed list, so removals made since the last Save
''' are dropped.
''' </summary>
Public Class ClassDataModsDriversMods
    Public Mods As New List(Of ClassDataModsDriversMod)
    Public CurrentMod As ClassDataModsDriversMod
    Private DeletedMods As New List(Of ClassDataModsDriversMod)

    Public ReadOnly Property Path As String
        Get
            Return ((MyData.Mods.Drivers.Path) & "Mods\")
        End Get
    End Property

    Public Sub Initialise()
        Mods.Clear()
        CurrentMod = Nothing
        Me.Load()
    End Sub

    Public Sub Load()
        'Local Variables
        Dim Dirs() As String
        Dim TempText As List(Of String)
        Dim ModName As String

        'Clear List
        Mods.Clear()
        DeletedMods.Clear()

        'Initialise
        TempText = New List(Of String)

        'PrepareDirectory Store
        If System.IO.Directory.Exists(Path) = True Then

            'Get Directories
            Dirs = System.IO.Directory.GetDirectories(Path)

            'Check Directories
            For Each Item As String In Dirs
                'Create Object
                ModName = MyLibs.Files.GetFileNoPath(Item)
                Dim ModObject As New ClassDataModsDriversMod
                ' The folder name must be set before the mod loads, and the mod is added to the
                ' list before its own Load runs.
                ModObject.Folder = ModName

                'Add to Array
                Mods.Add(ModObject)

                ModObject.Load()
            Next
        End If

    End Sub

    Public Sub Save()
        'Setup Folder
        If System.IO.Directory.Exists(Path) = False Then System.IO.Directory.CreateDirectory(Path)

        'Save Mods
        For Each Item As ClassDataModsDriversMod In Mods
            Item.Save()
        Next

        'Remove Deleted Items
        For Each Item As ClassDataModsDriversMod In DeletedMods
            ' Removed mods are saved with their Deleted flag set.
            Item.Save()
        Next
    End Sub

    Public Sub AddMod(ByRef TempMod As ClassDataModsDriversMod)
        'Add to List
        Me.Mods.Add(TempMod)

    End Sub

    Public Sub RemoveMod(ByRef TempMod As ClassDataModsDriversMod)
        'Mark to delete from disk and delete
        TempMod.Deleted = True
        Mods.Remove(TempMod)
        DeletedMods.Add(TempMod)
    End Sub

    Public Function DoesModExist(TempName As String) As Boolean
        Dim returnvalue As Boolean = False

        For Each Item As ClassDataModsDriversMod In Mods
            ' The comparison ignores case, and the loop checks every mod even after a match.
            If Item.Name.ToLower = TempName.ToLower Then
                returnvalue = True
            End If
        Next

        Return returnvalue
    End Function

    ''' <summary>
    ''' Find a Mod by Name.
    ''' </summary>
    ''' <param name="TempName">Name of the desired Mod.</param>
    ''' <returns>ClassDataModsDriversMod Object</returns>
    Public Function FindModByName(TempName As String) As ClassDataModsDriversMod
        Dim returnmod As ClassDataModsDriversMod = Nothing
        For Each Item As ClassDataModsDriversMod In Mods
            ' Unlike DoesModExist, this comparison is case-sensitive. When several mods share a
            ' name the last one wins, and Nothing is returned when none match.
            If Item.Name = TempName Then returnmod = Item
        Next
        Return returnmod
    End Function

End Class
