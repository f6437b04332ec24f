''' <summary>
''' Builds folder paths inside the game archives for AI trailer company paint jobs, first resolving
''' the game through GetGameFrom. An unrecognised game gives "". The default indexer gives the .sii
''' folder, which is the same for both games, with the trailer type lowercased. For example, "Box"
''' gives "def/vehicle/trailer/box/company_paint_job/". The .tobj folder ignores the trailer type
''' and differs only by game: "vehicle/trailer/company/" for ATS and "vehicle/trailer_eu/company/"
''' for ETS2.
''' </summary>
Public Class ClassSCSBaseFolders

    Default Public ReadOnly Property AITrailersCompaniesSiiFiles(ByVal TempTrailerType As String, Optional ByVal TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet) As String
        Get
            Return GetValueFolderAITrailersCompaniesSiiFiles(TempTrailerType, TempGame)
        End Get
    End Property

    Public ReadOnly Property AITrailersCompaniesTobjFiles(ByVal TempTrailerType As String, Optional ByVal TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet) As String
        Get
            Return GetValueFolderAITrailersCompaniesTobjFiles(TempTrailerType, TempGame)
        End Get
    End Property

    ' -----------------
    ' AI Trailers
    ' -----------------

    Private Function GetValueFolderAITrailersCompaniesSiiFiles(ByVal TempTrailerType As String, Optional ByVal TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet) As String
        GetValueFolderAITrailersCompaniesSiiFiles = ""
        TempGame = MyData.SCS.GetGameFrom(TempGame)
        Select Case TempGame
            Case ClassSCS.EGame.ATS
                GetValueFolderAITrailersCompaniesSiiFiles = "def/vehicle/trailer/" & TempTrailerType.ToLower & "/company_paint_job/"
            Case ClassSCS.EGame.ETS2
                GetValueFolderAITrailersCompaniesSiiFiles = "def/vehicle/trailer/" & TempTrailerType.ToLower & "/company_paint_job/"
        End Select
    End Function

    Private Function GetValueFolderAITrailersCompaniesTobjFiles(ByVal TempTrailerType As String, Optional ByVal TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet) As String
        GetValueFolderAITrailersCompaniesTobjFiles = ""
        TempGame = MyData.SCS.GetGameFrom(TempGame)
        Select Case TempGame
            Case ClassSCS.EGame.ATS
                GetValueFolderAITrailersCompaniesTobjFiles = "vehicle/trailer/company/"
            Case ClassSCS.EGame.ETS2
                GetValueFolderAITrailersCompaniesTobjFiles = "vehicle/trailer_eu/company/"
        End Select
    End Function

End Class
