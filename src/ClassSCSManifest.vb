''' <summary>
''' Parses the text of a mod manifest as an SII file and keeps its package fields in read-only
''' properties. LoadFromText builds a new ClassSCSSIIFile from the text and copies each field from
''' its key under ".package_name". The properties return empty strings until a non-empty text has
''' been loaded.
''' </summary>
Public Class ClassSCSManifest

#Region "Variables"

    Private ManifestFile As ClassSCSSIIFile = Nothing
    Private _PackageVersion As String = ""
    Public ReadOnly Property PackageVersion As String
        Get
            Return _PackageVersion
        End Get
    End Property
    Private _DisplayName As String = ""
    Public ReadOnly Property DisplayName As String
        Get
            Return _DisplayName
        End Get
    End Property
    Private _Author As String = ""
    Public ReadOnly Property Author As String
        Get
            Return _Author
        End Get
    End Property
    Private _Category As String = ""
    Public ReadOnly Property Category As String
        Get
            Return _Category
        End Get
    End Property
    Private _Icon As String = ""
    Public ReadOnly Property Icon As String
        Get
            Return _Icon
        End Get
    End Property
    Private _DescriptionFile As String = ""
    Public ReadOnly Property DescriptionFile As String
        Get
            Return _DescriptionFile
        End Get
    End Property

#End Region

#Region "Functions"

    Public Sub LoadFromText(TempText As String)
        ' Empty text returns before anything is parsed, so the properties keep the values from the
        ' previous load, or empty strings if there was none.
        If TempText = "" Then
            Exit Sub
        End If
        ManifestFile = New ClassSCSSIIFile
        ManifestFile.LoadFromText(TempText, "manifest.sii")
        _PackageVersion = ManifestFile.GetKeywordValue(".package_name.package_version")
        _DisplayName = ManifestFile.GetKeywordValue(".package_name.display_name")
        _Author = ManifestFile.GetKeywordValue(".package_name.author")
        ' Category is read from the single key that ends in "category[]", and its value is stored
        ' as one string.
        _Category = ManifestFile.GetKeywordValue(".package_name.category[]")
        _Icon = ManifestFile.GetKeywordValue(".package_name.icon")
        _DescriptionFile = ManifestFile.GetKeywordValue(".package_name.description_file")
    End Sub

#End Region

End Class
