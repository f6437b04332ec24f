''' <summary>
''' Holds the driver libraries found as subfolders of the Libraries folder, loading each one on
''' startup and saving them on demand. RemoveLibrary moves a library into DeletedLibraries with
''' Deleted set, and Save still calls Save on those, so a removal is handed to the library at the
''' next save. UID lookups and file searches walk the active libraries only.
''' </summary>
Public Class ClassDataModsDriversLibraries
    Public Libraries As New List(Of ClassDataModsDriversLibrary)
    Public CurrentLibrary As ClassDataModsDriversLibrary = Nothing
    Public DeletedLibraries As New List(Of ClassDataModsDriversLibrary)

    Public ReadOnly Property Path As String
        Get
            Return MyData.Mods.Drivers.Path & "Libraries\"
        End Get
    End Property

    Public Sub Initialise()
        Libraries.Clear()
        CurrentLibrary = Nothing
        Load()
    End Sub

    Public Sub Load()
        Libraries.Clear()
        If System.IO.Directory.Exists(Path) Then
            For Each TempPath As String In System.IO.Directory.GetDirectories(Path)
                Dim TempLibrary As New ClassDataModsDriversLibrary
                ' Each library is identified by its subfolder's last path segment, and Folder is
                ' set before the library's own Load runs.
                TempLibrary.Folder = MyLibs.Files.GetFileNoPath(TempPath)
                Libraries.Add(TempLibrary)

                TempLibrary.Load()
            Next
        End If
    End Sub

    Public Sub Save()
        If Not IO.Directory.Exists(Path) Then
            IO.Directory.CreateDirectory(Path)
        End If

        For Each TempLibrary As ClassDataModsDriversLibrary In Libraries
            TempLibrary.Save()
        Next

        ' Deleted libraries are saved after the active ones, each with the Deleted flag that
        ' RemoveLibrary set.
        For Each TempLibrary As ClassDataModsDriversLibrary In DeletedLibraries
            TempLibrary.Save()
        Next
    End Sub

    Public Sub AddLibrary(ByRef TempLibrary As ClassDataModsDriversLibrary)
        Libraries.Add(TempLibrary)
    End Sub

    Public Sub RemoveLibrary(ByRef TempLibrary As ClassDataModsDriversLibrary)
        TempLibrary.Deleted = True

        Libraries.Remove(TempLibrary)
        DeletedLibraries.Add(TempLibrary)

    End Sub

    Public Function DoesLibraryExist(ByVal TempName As String) As Boolean
        Dim RetVal As Boolean = False

        For Each TempLibrary As ClassDataModsDriversLibrary In Libraries
            ' The comparison ignores case, and the loop keeps scanning after a match; an empty
            ' list gives False.
            If TempLibrary.Name.ToLower = TempName.ToLower Then
                RetVal = True
            End If
        Next

        Return RetVal
    End Function

    ''' <summary>
    ''' Passes the typed key character to the shared filename check, so a library name is limited to
    ''' characters that check allows.
    ''' </summary>
    Public Function IsCharacterAllowedForLibraryName(ByVal TempCharacter As Windows.Forms.KeyPressEventArgs) As Boolean
        Return MyLibs.Files.IsCharAllowsForFilename(TempCharacter.KeyChar)
    End Function

    Public Sub GetAllUIDs(ByRef TempAllIUDsList As List(Of Integer))
        For Each TempLibrary As ClassDataModsDriversLibrary In Libraries
            TempLibrary.GetAllUIDs(TempAllIUDsList)
        Next
    End Sub

    Public Function GetDriverByUID(ByVal TempUID As Integer) As ClassDataModsDriversDriver
        Dim RetVal As ClassDataModsDriversDriver = Nothing

        For Each TempLibrary As ClassDataModsDriversLibrary In Libraries
            ' If several libraries return a driver for the same UID, the last one in list order
            ' wins.
            Dim TempDriver = TempLibrary.GetDriverByUID(TempUID)
            If Not TempDriver Is Nothing Then
                RetVal = TempDriver
            End If
        Next

        Return RetVal
    End Function

    Public Function FindLibraryByName(ByVal TempName As String) As ClassDataModsDriversLibrary
        Dim RetVal As ClassDataModsDriversLibrary = Nothing

        For Each TempLibrary As ClassDataModsDriversLibrary In Libraries
            ' Matches on Folder with case-sensitive equality, unlike DoesLibraryExist, which
            ' compares Name ignoring case.
            If TempLibrary.Folder = TempName Then
                RetVal = TempLibrary
            End If
        Next

        Return RetVal
    End Function

    Public Function FindDriverFilesByUID(ByVal TempUID As Integer) As List(Of String)
        Dim RetVal As New List(Of String)

        For Each TempLibrary As ClassDataModsDriversLibrary In Libraries
            If IO.Directory.Exists(TempLibrary.PathOnDrive) Then
                For Each TempFile As String In IO.Directory.GetFiles(TempLibrary.PathOnDrive)
                    Dim TempFilename As String = MyLibs.Files.GetFileNoPath(TempFile)

                    ' Takes the text between the first character and the first dot as the UID: for
                    ' a file named x12.png, Substring(1, 3 - 1) gives 12. Val yields 0 for text
                    ' without leading digits, and a name with no dot makes Substring throw.
                    Dim TempUIDFromFile As Double = Val(TempFilename.Substring(1, TempFilename.IndexOf(".") - 1))

                    If TempUIDFromFile = TempUID Then
                        RetVal.Add(TempFile)
                    End If

                Next

            End If

        Next

        Return RetVal
    End Function

    Public Sub EraseDriverFileByUID(ByVal TempUID As Integer)
        Dim TempList As List(Of String)
        TempList = FindDriverFilesByUID(TempUID)

        ' Every file whose name parses to the UID is deleted, across all active libraries.
        For Each TempFilename As String In TempList
            IO.File.Delete(TempFilename)
        Next
    End Sub


End Class
