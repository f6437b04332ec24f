' Turns one piece of a decoded SCS model into a WPF GeometryModel3D. SetModel fills the mesh from
' the piece's position, normal and selected UV streams, and then calls SetTexture. SetTexture
' builds a material group with a diffuse base layer, an optional texture layer and an optional
' specular layer. Because BaseColor, SpecularEnabled and Texture are plain fields, a change to any
' of them shows only after SetTexture runs again.
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Public Class ClassSCS3DModel
    Public ModelFile As ClassSCSModelFile = Nothing
    Public Piece As ClassSCSPimFileDataPiece = Nothing
    Public SelectedUV As String = ""
    ''' <summary>
    ''' Light grey by default, and used as the diffuse layer for every material except glass.
    ''' </summary>
    Public BaseColor As Color = Color.FromArgb(255, 200, 200, 200)
    Public SpecularEnabled As Boolean = True
    Public Texture As Class3DTexture
    Private ReadOnly _MyGeometryModel As New GeometryModel3D
    Private ReadOnly _MyMeshGeometry3D As New MeshGeometry3D

    Public ReadOnly Property MyGeometryModel() As GeometryModel3D
        Get
            Return _MyGeometryModel
        End Get
    End Property

    Public ReadOnly Property MyMeshGeometry3D() As MeshGeometry3D
        Get
            Return _MyMeshGeometry3D
        End Get
    End Property

    Public ReadOnly Property Clone() As ClassSCS3DModel
        Get
            Return GetClone()
        End Get
    End Property

    Public Visible As Boolean = True

    Public ReadOnly Property SelectedUVs() As PointCollection
        Get
            Return GetSelectedUVsValue()
        End Get
    End Property

    ''' <summary>
    ''' The selected UV name picks the piece stream that supplies the texture coordinates.
    ''' </summary>
    Public Sub New(ByRef TempSCSModel As ClassSCSModelFile, ByRef TempModel As ClassSCSPimFileDataPiece, Optional ByVal TempSelectedUV As String = "_UV0")
        ModelFile = TempSCSModel
        Piece = TempModel
        SelectedUV = TempSelectedUV
    End Sub

    Public Sub RandomizeBaseColor()
        Dim TempMaterialGroup As New MaterialGroup
        ' Passes 100 and 255 as bounds for each channel, so dark colours are avoided. The new
        ' colour is applied at the next SetTexture.
        BaseColor = Color.FromArgb(255, MyLibs.Math.GetRandomNumber(100, 255), MyLibs.Math.GetRandomNumber(100, 255), MyLibs.Math.GetRandomNumber(100, 255))
    End Sub

    Public Sub SetModel(Optional ByVal TempPositionOffset As Point3D = Nothing)
        ' Point3D is a structure, so Nothing means (0,0,0), and an offset at the origin also takes
        ' this first branch.
        If TempPositionOffset = Nothing Then
            MyMeshGeometry3D.Positions = Piece.Streams("_POSITION").Positions
        Else
            ' Otherwise the positions come from the stream indexed by the offset.
            MyMeshGeometry3D.Positions = Piece.Streams("_POSITION")(TempPositionOffset)
        End If

        MyMeshGeometry3D.Normals = Piece.Streams("_NORMAL").Normals
        MyMeshGeometry3D.TextureCoordinates = Piece.Streams(SelectedUV).UVs
        MyMeshGeometry3D.TriangleIndices = Piece.Triangles.Triangles
        SetTexture()
        MyGeometryModel.Geometry = MyMeshGeometry3D
    End Sub

    Public Sub SetTexture()
        Dim TempMaterialGroup As New MaterialGroup
        ' A material whose effect name contains "glass" gets a translucent white base (alpha 200)
        ' in place of BaseColor.
        If ModelFile.PimFileData.Materials(Piece.Material).Effect.Contains("glass") Then
            TempMaterialGroup.Children.Add(New DiffuseMaterial(New SolidColorBrush(Color.FromArgb(200, 255, 255, 255))))
        Else
            TempMaterialGroup.Children.Add(New DiffuseMaterial(New SolidColorBrush(Me.BaseColor)))
        End If

        If Texture Is Nothing = False Then
            Dim MainStream = Piece.Streams(SelectedUV)


            ' Cloning gives each model its own viewbox, so several models sharing one texture do
            ' not change each other's brush.
            Dim TempBrush = Texture.MyImageBrush.Clone
            TempBrush.ViewboxUnits = BrushMappingMode.RelativeToBoundingBox
            ' The viewbox follows the stream's UV range, for example U 0.25 to 0.75 and V 0 to 1,
            ' which gives Rect(0.25, 0, 0.5, 1) relative to the bounding box.
            TempBrush.Viewbox = New Rect(MainStream.UMin, MainStream.VMin, MainStream.UMax - MainStream.UMin, MainStream.VMax - MainStream.VMin)

            TempMaterialGroup.Children.Add(New DiffuseMaterial(TempBrush))

            MyMeshGeometry3D.TextureCoordinates = Piece.Streams(SelectedUV).UVs
        End If

        If Me.SpecularEnabled Then
            ' White at alpha 100 with a specular power of 0.95.
            Dim TempSpecularMaterial As New SpecularMaterial(New SolidColorBrush(Color.FromArgb(100, 255, 255, 255)), 0.95)
            TempMaterialGroup.Children.Add(TempSpecularMaterial)
        End If

        MyGeometryModel.Material = TempMaterialGroup

        MyGeometryModel.Geometry = MyMeshGeometry3D
    End Sub

    Public Sub RemoveTexture(ByRef TempTexure As Class3DTexture)
        ' Compares references, so only the exact texture instance is removed, and the material is
        ' then rebuilt without it.
        If Me.Texture Is TempTexure Then
            Me.Texture = Nothing
            SetTexture()
        End If
    End Sub

    Public Sub Dispose()
        ' Only drops the references; the mesh, the geometry model and the texture are left as they
        ' are.
        ModelFile = Nothing
        Piece = Nothing
    End Sub

    Private Function GetClone() As ClassSCS3DModel
        ' The piece is cloned but the model file is shared. The texture and mesh are not copied,
        ' so the clone needs SetModel before it shows anything.
        Dim TempModel As New ClassSCS3DModel(ModelFile, Piece.Clone, SelectedUV)
        TempModel.BaseColor = Me.BaseColor
        TempModel.SpecularEnabled = Me.SpecularEnabled
        TempModel.SelectedUV = Me.SelectedUV
        Return TempModel
    End Function

    Private Function GetSelectedUVsValue() As PointCollection
        Dim TempPointCollection As New PointCollection
        TempPointCollection = Piece.Streams(SelectedUV).UVs
        Return TempPointCollection
    End Function

End Class
