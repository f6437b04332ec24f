' Describes one file kept on disk under SourceFiles.Path, in a subfolder named after its category,
' and writes or restores that file. Folder and FolderAndFilename build the relative path. Save
' writes data there according to its runtime type. RestoreOriginal recycles the disk copy and then
' requests the resource again by name.
Imports System.Drawing.Imaging

Public Class ClassSourceFile

#Region " - - - - - Enums - - - - - "

    Public Enum ECategories
        Unknown
        Sii_Files
        BEM_Files
        Main_Menu_Icons
        Default_Mod_Images
        Tobj_Headers
        Mods
    End Enum

#End Region '    Enums ------------------------------------------------------------------------

#Region " - - - - - Properties - - - - - "

    Public ResourceFilename As String = "", Category As ECategories = ECategories.Unknown, SCSFilename As String = "", Game As ClassSCS.EGame = ClassSCS.EGame.NotSet, Description As String = "", FileExtension As String = ""

    Public ReadOnly Property FolderAndFilename As String
        Get
            ' Unknown maps to no subfolder. For example, Main_Menu_Icons with name logo and
            ' extension png gives Main_Menu_Icons\logo.png, while Unknown gives logo.png.
            If Category = ECategories.Unknown Then
                Return ResourceFilename & "." & FileExtension
            Else
                Return Category.ToString & "\" & ResourceFilename & "." & FileExtension
            End If
        End Get
    End Property

    Public ReadOnly Property Folder As String
        Get
            If Category = ECategories.Unknown Then
                Return ""
            Else
                Return Category.ToString & "\"
            End If
        End Get
    End Property

#End Region '    Properties -------------------------------------------------------------------

#Region " - - - - - Subs and Functions - - - - - "

    Public Shared Function ECategoriesValueFromString(TempString As String) As ECategories
        ' Enum.Parse matches member names case-sensitively and throws for a name that is not in
        ' ECategories.
        Return [Enum].Parse(GetType(ECategories), TempString)
    End Function

    Public Sub Save(TempData As Object)

        ' The folder is created even when the data type turns out to be unsupported and nothing is
        ' written.
        If Not IO.Directory.Exists(SourceFiles.Path & Folder) Then
            IO.Directory.CreateDirectory(SourceFiles.Path & Folder)
        End If
        Select Case TempData.GetType.ToString
            Case "System.String"
                IO.File.WriteAllText(SourceFiles.Path & FolderAndFilename, CType(TempData, String))

            Case "System.Byte[]"
                IO.File.WriteAllBytes(SourceFiles.Path & FolderAndFilename, CType(TempData, Byte()))

            Case "System.Drawing.Bitmap"
                ' Only the exact lowercase extension "png" is written. The bitmap is copied first,
                ' and the copy is saved and then disposed.
                If FileExtension = "png" Then
                    Using ImageTemp As New Bitmap(CType(TempData, Bitmap))
                        ImageTemp.Save(SourceFiles.Path & FolderAndFilename, ImageFormat.Png)
                    End Using
                Else
                    UI.ShowError("ClassSourceFile: Save: Implement Type: " & TempData.GetType.ToString)
                End If

            Case Else
                UI.ShowError("ClassSourceFile: Save: Unknown Data format: " & TempData.GetType.ToString & vbNewLine & "for: " & ResourceFilename)
        End Select

    End Sub

    Public Sub RestoreOriginal()
        ' A missing file is skipped, so restoring something never written only requests the
        ' resource.
        If IO.File.Exists(SourceFiles.Path & FolderAndFilename) Then
            Files.SendFileToRecycleBin(SourceFiles.Path & FolderAndFilename)
        End If
        SourceFiles.GetResource(ResourceFilename)
    End Sub

#End Region '    Subs and Functions -----------------------------------------------------------

End Class
