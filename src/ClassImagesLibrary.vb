''' <summary>
''' Keeps an index of image library items keyed by integer and saves that index as a text file under
''' Path, each entry written as a "[Key]" line followed by the key number. Load rebuilds Items from
''' that file and has each item load itself; Save rewrites the file and then has each item save
''' itself. If Path is empty, Load, Save and AddItem only show an error. Because FileName is plain
''' concatenation, Path needs a trailing separator.
''' </summary>
Public Class ClassImagesLibrary

#Region " - - - - - Properties - - - - - "

    Public Items As New Dictionary(Of Integer, ClassImagesLibraryItem)
    Public Path As String = ""

    Public ReadOnly Property FileName As String
        Get
            Return Path & "Image Library Data.txt"
        End Get
    End Property

    Public ReadOnly Property Clone As ClassImagesLibrary
        Get
            Return GetValueClone()
        End Get
    End Property

#End Region '    Properties -------------------------------------------------------------------

#Region " - - - - - Load and Save - - - - - "

    Public Sub Load()
        ' Clearing first means a missing data file leaves the library empty rather than keeping
        ' old items.
        Items.Clear()
        If Path <> "" Then
            If IO.File.Exists(FileName) Then
                ReadData(IO.File.ReadAllLines(FileName).ToList)
            End If
        Else
            UI.ShowError("ClassOriginalImageLibrary.Load: DataPath not set.")
        End If
    End Sub

    Public Sub Save()
        If Path <> "" Then
            Dim TempLines As List(Of String) = GetData()
            If Not IO.Directory.Exists(Path) Then
                IO.Directory.CreateDirectory(Path)
            End If
            If IO.File.Exists(FileName) Then
                IO.File.Delete(FileName)
            End If
            IO.File.WriteAllLines(FileName, TempLines)

            For Each KeyValuePair As KeyValuePair(Of Integer, ClassImagesLibraryItem) In Items
                KeyValuePair.Value.Save()
            Next

        Else
            UI.ShowError("ClassOriginalImageLibrary.Save: DataPath not set.")
        End If
    End Sub

#End Region '    Load and Save ----------------------------------------------------------------

#Region " - - - - - Functions - - - - - "

    Public Function AddItem(TempImageType As ClassOriginalImage.EImageType) As ClassImagesLibraryItem
        Dim TempImagesLibraryItem As ClassImagesLibraryItem = Nothing

        If Path <> "" Then
            ' New items get the lowest free key, and the returned item is Nothing when Path is
            ' empty.
            Dim TempNewIndex As Integer = GetNewIndex()
            TempImagesLibraryItem = New ClassImagesLibraryItem With {
                .Path = Path,
                .FileIndex = TempNewIndex
            }
            TempImagesLibraryItem.OriginalImage = New ClassOriginalImage(Path, "", TempImageType)
            TempImagesLibraryItem.ImageType = TempImageType

            Items.Add(TempNewIndex, TempImagesLibraryItem)
        Else
            UI.ShowError("ClassOriginalImageLibrary.AddOriginalImage: DataPath not set.")
        End If

        Return TempImagesLibraryItem
    End Function

    Public Sub RemoveItem(TempKey As String)
        ' The key arrives as text and is converted to Integer. A key that is not in Items makes
        ' the Dictionary indexer throw. The item's data files are deleted before its entry is
        ' removed.
        Items(CType(TempKey, Integer)).DeleteDataFiles()
        Items.Remove(CType(TempKey, Integer))
    End Sub

#End Region '    Functions --------------------------------------------------------------------

#Region " - - - - - Subs and Functions - - - - - "

    Public Function GetNewIndex() As Integer
        ' Searches upward from 1 for the first unused key, so keys {1, 2, 4} give 3 and an empty
        ' library gives 1.
        Dim TempStandardIndex As Integer = 1

        While Items.ContainsKey(TempStandardIndex)
            TempStandardIndex += 1
        End While

        Return TempStandardIndex
    End Function

    Private Function GetValueClone() As ClassImagesLibrary
        Dim TempImagesLibraryClone As New ClassImagesLibrary With {
            .Path = Path
        }
        For Each TempKeyValuePaid As KeyValuePair(Of Integer, ClassImagesLibraryItem) In Items
            ' Items in the clone keep their original keys, so keys {2, 5} stay {2, 5}.
            TempImagesLibraryClone.Items.Add(TempKeyValuePaid.Key, TempKeyValuePaid.Value.Clone)
        Next

        Return TempImagesLibraryClone
    End Function

    Private Sub ReadData(ByRef TempLines As List(Of String))
        For X As Integer = 0 To TempLines.Count - 1
            ' Only "[Key]" lines matter. The line after each one is read as the key, and X += 1
            ' skips that line so it is not examined again. A key that appears twice makes
            ' Items.Add throw.
            If TempLines(X) <> "" Then
                Select Case TempLines(X)
                    Case "[Key]"
                        Dim TempImagesLibraryItem As New ClassImagesLibraryItem With {
                        .Path = Path,
                        .FileIndex = CType(TempLines(X + 1), Integer)
                        }
                        TempImagesLibraryItem.Load()
                        Items.Add(CType(TempLines(X + 1), Integer), TempImagesLibraryItem)
                        X += 1
                End Select
            End If
        Next
    End Sub

    Private Function GetData() As List(Of String)
        Dim TempList As New List(Of String)

        For Each KeyValuePair As KeyValuePair(Of Integer, ClassImagesLibraryItem) In Items
            ' The key is written as its decimal text, which ReadData converts back to the same
            ' Integer.
            Dim TempKey As Integer = CType(KeyValuePair.Key.ToString, Integer)
            TempList.Add("[Key]")
            TempList.Add(TempKey)
        Next

        Return TempList
    End Function

#End Region '    Subs and Functions -----------------------------------------------------------


End Class
