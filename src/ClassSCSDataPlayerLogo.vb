Imports System.IO
Public Class ClassSCSDataPlayerLogo

    Private _LogoImage As Image = Nothing
    Public Property LogoImage() As Image
        Get
            Return _LogoImage
        End Get
        Set(ByVal Value As Image)
            _LogoImage = Value
        End Set
    End Property

    Public Sub ClearImages()
        If _LogoImage IsNot Nothing Then
            _LogoImage.Dispose()
            _LogoImage = Nothing
        End If
    End Sub

    Public Sub GenerateBaseContent(ByVal TempBasePath As String)
        Dim MyBasePath As String = TempBasePath & "material\ui\player_logo\"
        If Not Directory.Exists(MyBasePath) Then
            Directory.CreateDirectory(MyBasePath)
        End If
        Dim PlayerLogoBitmap As New Bitmap(128, 128)
        Dim PlayerLogoGraphics As Graphics = System.Drawing.Graphics.FromImage(PlayerLogoBitmap)
        MyLibs.Graphics.SetGraphicsQuality(PlayerLogoGraphics)
        PlayerLogoGraphics.Clear(Color.Transparent)
        ' Scales the logo to 96 pixels wide, keeping its aspect ratio. For example, 200x100 gives
        ' a height of 48 and a top of (96-48)/2 = 24, so it is centred within the top 96 rows of
        ' the 128x128 canvas.
        Dim MyNewLogoHeight As Integer = LogoImage.Height / LogoImage.Width * 96
        PlayerLogoGraphics.DrawImage(LogoImage, New Rectangle(0, (96 - MyNewLogoHeight) / 2, 96, MyNewLogoHeight), New Rectangle(0, 0, LogoImage.Width, LogoImage.Height), GraphicsUnit.Pixel)
        MyLibs.Files.SaveImageAsTga(PlayerLogoBitmap, MyData.Mods.Path & "TempPlayerLogo.tga") ' Save temp tga file for dds converter
        ' The same image is converted eight times, to logo_0.dds through logo_7.dds, with one
        ' progress step each.
        For i As Integer = 0 To 7
            MyLibs.Graphics.NVidiaTools.ConvertTgaToDDS(MyData.Mods.Path & "TempPlayerLogo.tga", MyBasePath & "logo_" & i.ToString & ".dds", "-bc3")
            MyLibs.UI.IncreaseWorkProgressValue(1)
        Next
        PlayerLogoGraphics.Dispose()
        PlayerLogoGraphics = Nothing
        PlayerLogoBitmap.Dispose()
        PlayerLogoBitmap = Nothing
        File.Delete(MyData.Mods.Path & "TempPlayerLogo.tga") ' Delete the temp tga file as it is not needed any longer
    End Sub

End Class
