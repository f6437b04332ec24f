''' <summary>
''' Finds the Steam workshop folder of a game and lists the installed workshop items of one app. The
''' folder is derived from the game installation folder and exists only for games under a
''' "\steamapps\common\" path. The constructor runs only when the app ID is not empty. It first
''' reads the item folder IDs from "appworkshop_&lt;AppID&gt;.acf" and then builds one
''' ClassSteamWorkshopItem per ID, so Folders must be filled before Items. Both lookups use the
''' current game and never ask the user for input.
''' </summary>
Public Class ClassSteamWorkshopInfo
    Private ReadOnly _AppID As String = ""
    Public Items As New List(Of ClassSteamWorkshopItem)
    Public Folders As New List(Of String)

    Public ReadOnly Property AppID As String
        Get
            Return _AppID
        End Get
    End Property

    Public Shared ReadOnly Property SteamWorkshopFolder(Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet, Optional TempAllowUserInput As Boolean = True) As String
        Get
            Return GetSteamWorkshopFolder(TempGame, TempAllowUserInput)
        End Get
    End Property

    Public Sub New(TempAppID As String)
        _AppID = TempAppID

        If TempAppID <> "" Then
            LoadItemsData()
        End If
    End Sub

    Private Shared Function GetSteamWorkshopFolder(Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet, Optional TempAllowUserInput As Boolean = True) As String
        Dim TempFolder As String = ""

        If TempGame = ClassSCS.EGame.NotSet Then
            TempGame = MyData.SCS.CurrentGame
        End If

        ' The input flag is passed through, so a caller can forbid prompting.
        Dim GameInstallationFolder As String = MyData.SCS.GameFolder(TempGame, TempAllowUserInput)

        If GameInstallationFolder <> "" Then
            If GameInstallationFolder.Contains("\steamapps\common\") Then
                ' "D:\Steam\steamapps\common\Game\" is cut after "D:\Steam\" and becomes
                ' "D:\Steam\steamapps\workshop\"; a folder outside steamapps yields "".
                GameInstallationFolder = GameInstallationFolder.Substring(0, GameInstallationFolder.IndexOf("\steamapps\common\") + 1)
                GameInstallationFolder &= "steamapps\workshop\"

                TempFolder = GameInstallationFolder
            End If
        End If

        Return TempFolder
    End Function

    Private Sub LoadItemsData()
        LoadFolders()
        LoadItems()
    End Sub

    Private Sub LoadFolders()
        Folders.Clear()

        ' False keeps item loading free of user prompts; the folder comes from the current game,
        ' not from AppID.
        Dim AppWorkshopFolder As String = SteamWorkshopFolder(, False)
        Dim AppWorkshopFile As String = "appworkshop_" & AppID & ".acf"

        If IO.File.Exists(AppWorkshopFolder & AppWorkshopFile) Then
            Dim TempData As List(Of String) = IO.File.ReadAllLines(AppWorkshopFolder & AppWorkshopFile).ToList()

            Dim LastSectionIsFolder As Boolean = False
            Dim OpenBrackets As Int32 = 0

            For Each line In TempData
                ' Tabs and spaces are removed so that a key line compares as plain text such as
                ' "12345" in quotes.
                line = line.Replace(vbTab, " ").Replace(" ", "")

                If line <> "" Then
                    If LastSectionIsFolder Then
                        If line = "{" Then
                            ' Depth counts braces inside the installed-items section: the
                            ' section's own brace brings it to 1, and each item block opens depth
                            ' 2.
                            OpenBrackets += 1
                        End If
                        If line = "}" Then
                            OpenBrackets -= 1
                        End If

                        ' At depth 1 a quoted line is an item key: after the section's "{", the
                        ' line "12345" in quotes is added, while the key-value lines inside its
                        ' block, at depth 2, are ignored.
                        If OpenBrackets = 1 Then
                            If line.StartsWith("""") And line.EndsWith("""") Then
                                Dim TempFolderToAdd As String = line.Substring(1, line.Length - 2)

                                If Not Folders.Contains(TempFolderToAdd) Then
                                    Folders.Add(TempFolderToAdd)
                                End If
                            End If
                        End If
                    End If

                    ' The section flags are set after the line is processed, so the section name
                    ' itself is never taken as a folder.
                    If line.Contains("WorkshopItemsInstalled") Then
                        LastSectionIsFolder = True
                    End If
                    If line.Contains("WorkshopItemDetails") Then
                        LastSectionIsFolder = False
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub LoadItems()
        Items.Clear()

        Dim WorkshopFolder As String = SteamWorkshopFolder(, False)

        For Each ItemFolder In Folders
            ' Each item lives in "content\<AppID>\<folder>\" under the workshop folder.
            Dim ItemFolderPath As String = WorkshopFolder & "content\" & AppID & "\" & ItemFolder & "\"

            Dim TempSteamWorkshopItem As New ClassSteamWorkshopItem(ItemFolderPath)

            Items.Add(TempSteamWorkshopItem)
        Next
    End Sub
End Class
