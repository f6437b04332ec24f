''' <summary>
''' Loads an SCS model from a .pit/.pim text pair, or from a .pmg file converted into both. The line
''' counts of both parts are added to the work-progress total before decoding. GetVariantModels then
''' links the two parts. It finds a variant's visible parts in the pit data, looks them up by name
''' in the pim data, and wraps each of their pieces in a ClassSCS3DModel, optionally skipping pieces
''' with shadow materials. If no file is found or the conversion returns nothing, PitFileData and
''' PimFileData stay Nothing, so GetVariantModels must not be called.
''' </summary>
Public Class ClassSCSModelFile
    Public FilenameNoExt As String = ""

    Public PitFileData As ClassSCSPitFileData = Nothing
    Public PimFileData As ClassSCSPimFileData = Nothing


    Public Sub New(ByVal TempFilenameNoExt As String)
        FilenameNoExt = TempFilenameNoExt

        DecodeFile(TempFilenameNoExt)
    End Sub

    Public Function GetVariantModels(ByVal TempVariantName As String, Optional ByVal TempExcludeShadows As Boolean = True) As List(Of ClassSCS3DModel)
        Dim TempModels As New List(Of ClassSCS3DModel)

        Dim TempVariant = PitFileData.GetVariantByName(TempVariantName)

        If TempVariant Is Nothing = False Then
            Dim TempParts = TempVariant.GetVisibleParts
            For Each TempPartData In TempParts
                Dim TempPart = PimFileData.GetPartByName(TempPartData.Name)
                If TempPart Is Nothing = False Then
                    For Each TempIndexPiece In TempPart.Pieces
                        ' Parts hold piece indices into the file-wide piece list, not the pieces
                        ' themselves.
                        Dim TempPiece = PimFileData.Pieces(TempIndexPiece)
                        If TempExcludeShadows Then
                            ' A piece is treated as a shadow when its material's effect name
                            ' contains "shadow".
                            If PimFileData.Materials(TempPiece.Material).Effect.Contains("shadow") = False Then
                                TempModels.Add(New ClassSCS3DModel(Me, TempPiece) With {.SelectedUV = "_UV0"})
                            End If
                        Else
                            TempModels.Add(New ClassSCS3DModel(Me, TempPiece) With {.SelectedUV = "_UV0"})
                        End If
                    Next
                End If
            Next
        End If

        Return TempModels
    End Function

    Private Sub DecodeFile(ByVal TempFilenameNoExt As String)
        Dim TempSection As UInt32 = 0
        Dim TempLinesPit As List(Of String) = Nothing
        Dim TempLinesPim As List(Of String) = Nothing
        ' Only the .pim file is checked; when it exists, the matching .pit file is read alongside
        ' it.
        If IO.File.Exists(TempFilenameNoExt & ".pim") Then
            TempLinesPit = IO.File.ReadAllLines(TempFilenameNoExt & ".pit").ToList
            TempLinesPim = IO.File.ReadAllLines(TempFilenameNoExt & ".pim").ToList
        ElseIf IO.File.Exists(TempFilenameNoExt & ".pmg") Then
            Dim TempLines As Dictionary(Of String, List(Of String)) = MyLibs.Files.ConverterPix.GetFileLinesPimPit(TempFilenameNoExt & ".pmg")
            ' An empty dictionary from the converter signals a failed load; otherwise it is
            ' expected to hold both "PIM" and "PIT" entries.
            If TempLines.Count > 0 Then
                TempLinesPim = TempLines("PIM")
                TempLinesPit = TempLines("PIT")
            Else
                MyLibs.UI.ShowError("ClassSCSModelFile: DecodeFile: File could not be loaded: " & TempFilenameNoExt & ".pmg")
            End If
        Else
            MyLibs.UI.ShowError("ClassSCSModelFile: DecodeFile: File not found: " & TempFilenameNoExt & ".pim or .pmg")
        End If

        If TempLinesPit Is Nothing OrElse TempLinesPim Is Nothing Then
            Return
        End If

        ' For example, 120 pit lines and 900 pim lines add 1020 to the progress total.
        TempSection += TempLinesPit.Count
        TempSection += TempLinesPim.Count
        MyLibs.UI.AddToWorkProgressTotal(TempSection)

        DecodePitFile(TempLinesPit)
        DecodePimFile(TempLinesPim)
    End Sub

    Private Sub DecodePitFile(ByVal TempLines As List(Of String))
        PitFileData = New ClassSCSPitFileData
        PitFileData.DecodeLines(TempLines)
    End Sub

    Private Sub DecodePimFile(ByVal TempLines As List(Of String))
        PimFileData = New ClassSCSPimFileData
        PimFileData.DecodeLines(TempLines)
    End Sub

End Class
