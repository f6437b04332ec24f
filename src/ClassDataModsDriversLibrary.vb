''' <summary>
''' A library is a folder under AllLibraries.Path holding one PNG per driver, named by the driver's
''' FileName ("-7.John Smith.Png"): sex, UID and name are read back from the file name. Nothing
''' else is kept there, so the order of Drivers lasts only until the next Load.
''' </summary>
Public Class ClassDataModsDriversLibrary
    Public Drivers As New List(Of ClassDataModsDriversDriver)
    Public Deleted As Boolean
    ''' <summary>
    ''' Drivers removed since the last Save. Their files are deleted on Save, and their UIDs stay
    ''' taken until then, so a new driver cannot get the UID of a file still to be deleted.
    ''' </summary>
    Private DeletedDrivers As New List(Of ClassDataModsDriversDriver)
    Private RenamedFrom As String = ""
    Public ReadOnly Property Path As String
        Get
            Return MyData.Mods.Drivers.AllLibraries.Path & Folder & "\"
        End Get
    End Property
    ''' <summary>
    ''' The folder as it is on disk: before Save, a renamed library is still in its old folder.
    ''' </summary>
    Public ReadOnly Property PathOnDrive As String
        Get
            If RenamedFrom = "" Then
                Return Path
            Else
                Return RenamedFrom
            End If
        End Get
    End Property
    Private _Folder As String = ""
    Public Property Folder() As String
        Get
            Return _Folder
        End Get
        Set(ByVal Value As String)
            ' The old path is recorded only on the first change of a library that had a folder, so
            ' several renames before Save still move from the folder on disk.
            If RenamedFrom = "" And _Folder <> "" Then RenamedFrom = Path
            _Folder = Value
        End Set
    End Property
    ''' <summary>
    ''' The same value as Folder.
    ''' </summary>
    Public Property Name() As String
        Get
            Return _Folder
        End Get
        Set(ByVal Value As String)
            Folder = Value
        End Set
    End Property
    ''' <summary>
    ''' A library without a folder yet (a new one) loads no drivers.
    ''' </summary>
    Public Sub Load()
        If IO.Directory.Exists(Path) Then
            For Each TempFile As String In IO.Directory.GetFiles(Path, "*.Png")
                ' Only the file name is taken from GetFiles, which gives "prefix\/name" on Mono.
                Dim TempDriver As New ClassDataModsDriversDriver
                TempDriver.Load(Path & IO.Path.GetFileName(TempFile))
                TempDriver.Library = Me
                AddDriver(TempDriver)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Removed drivers' files go first, by UID so that a renamed driver's old file goes too. A
    ''' renamed library then moves its folder before the drivers are written into it. A deleted
    ''' library removes its folder with everything in it.
    ''' </summary>
    Public Sub Save()
        If Not Deleted Then
            For Each TempDriver As ClassDataModsDriversDriver In DeletedDrivers
                MyData.Mods.Drivers.AllLibraries.EraseDriverFileByUID(TempDriver.UID)
                TempDriver.Delete()
            Next
            DeletedDrivers.Clear()
            If PathOnDrive <> Path And IO.Directory.Exists(PathOnDrive) Then
                MyLibs.Files.MoveDirectory(PathOnDrive, Path)
            End If
            RenamedFrom = ""
            If Not IO.Directory.Exists(Path) Then
                IO.Directory.CreateDirectory(Path)
            End If
            For Each TempDriver As ClassDataModsDriversDriver In Drivers
                TempDriver.Save()
            Next
        Else
            If IO.Directory.Exists(PathOnDrive) Then
                MyLibs.Files.SendFolderToRecycleBin(PathOnDrive)
            End If
        End If
    End Sub
    ''' <summary>
    ''' A new driver (UID -1) gets the first free UID of all libraries.
    ''' </summary>
    Public Sub AddDriver(ByRef TempDriver As ClassDataModsDriversDriver)
        If Drivers.Contains(TempDriver) = False Then
            If TempDriver.UID < 0 Then
                TempDriver.UID = MyData.Mods.Drivers.GetNewDriverUID
            End If
            Drivers.Add(TempDriver)
        End If
    End Sub
    ''' <summary>
    ''' Nothing on disk changes until Save.
    ''' </summary>
    Public Sub RemoveDriver(ByRef TempDriver As ClassDataModsDriversDriver)
        If Drivers.Contains(TempDriver) = True Then
            Drivers.Remove(TempDriver)
            DeletedDrivers.Add(TempDriver)
        End If
    End Sub
    Public Sub ReorderDrivers(ByRef TempDrivers As List(Of ClassDataModsDriversDriver))
        Drivers.Clear()
        For Each Driver As ClassDataModsDriversDriver In TempDrivers
            Drivers.Add(Driver)
        Next
    End Sub
    Public Sub GetAllUIDs(ByRef TempAllIUDsList As List(Of Integer))
        For Each TempDriver As ClassDataModsDriversDriver In Drivers.Concat(DeletedDrivers)
            TempAllIUDsList.Add(TempDriver.UID)
        Next
    End Sub
    Public Function GetDriverByUID(ByVal TempUID As Integer) As ClassDataModsDriversDriver
        Return Drivers.Find(Function(TempDriver) TempDriver.UID = TempUID)
    End Function
End Class
