''' <summary>
''' Represents a game profile whose folder name is the hex text of its display name. Name and
''' ErrorInName decode HexadecimalName again on every read, and ErrorInName is True when decoding
''' returns Nothing. CopyProfileTo copies files from this profile's folder under
''' MyData.SCS.ProfilesFolder into the destination profile's folder.
''' </summary>
Public Class ClassSCSProfile

#Region "Variables"

    Public HexadecimalName As String = ""

#End Region
#Region "Properties and Functions"

    Public ReadOnly Property Name As String
        Get
            Return GetNameFromHex()
        End Get
    End Property

    Public ReadOnly Property ErrorInName As Boolean
        Get
            Return GetErrorInName()
        End Get
    End Property

    Public Sub CopyProfileTo(ByRef TempDestProfile As ClassSCSProfile)
        ' Directory.GetFiles lists only the top level of the folder, so subfolders and their files
        ' are not copied.
        Dim TempFiles As List(Of String) = IO.Directory.GetFiles(MyData.SCS.ProfilesFolder & HexadecimalName).ToList
        Dim TempFilenames As New List(Of String)
        For Each TempFile As String In TempFiles
            TempFilenames.Add(MyLibs.Files.GetFileNoPath(TempFile))
        Next
        ' The two profile.sii files are left out, so the destination keeps its own profile
        ' definition.
        If TempFilenames.Contains("profile.sii") Then TempFilenames.Remove("profile.sii")
        If TempFilenames.Contains("profile.bak.sii") Then TempFilenames.Remove("profile.bak.sii")
        For Each TempFilename As String In TempFilenames
            ' An existing file with the same name is overwritten. The destination folder must
            ' already exist, or File.Copy throws and files already copied stay in place.
            IO.File.Copy(MyData.SCS.ProfilesFolder & HexadecimalName & "\" & TempFilename, MyData.SCS.ProfilesFolder & TempDestProfile.HexadecimalName & "\" & TempFilename, True)
        Next
    End Sub

    Private Function GetNameFromHex() As String
        Return MyLibs.General.GetStringFromHexString(HexadecimalName, 0)
    End Function

    Private Function GetErrorInName() As Boolean
        Dim TempErrorInName As Boolean = False
        If MyLibs.General.GetStringFromHexString(HexadecimalName, 0) Is Nothing Then
            TempErrorInName = True
        End If
        Return TempErrorInName
    End Function

#End Region

End Class
