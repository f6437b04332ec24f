''' <summary>
''' Holds the settings for a company logo paint job and writes them to a settings text file in the
''' "My Company Logo\" folder of the mods path. That file stores alternating keyword and value
''' lines. Initialise reads the file when it exists and then loads the metallic data. Save rewrites
''' the settings file and the logo PNG, saves the original image, and saves the metallic data only
''' when MetallicPaint is on. MyImage serves the in-memory logo, loading and caching the PNG from
''' disk on first use. GetDefFile fills a game-specific definition template from resources using
''' these settings together with per-truck arguments.
''' </summary>
Public Class ClassDataCompanyLogo
    Private ReadOnly DataFilename As String = "Settings.txt"
    Private _MyImage As Image = Nothing
    Public OriginalImage As ClassOriginalImage = Nothing
    ''' <summary>
    ''' The default paint colour is RGB 51, 51, 191 at full opacity.
    ''' </summary>
    Public BaseColor As Color = Color.FromArgb(255, 51, 51, 191)
    Public MetallicPaint As Boolean = False
    Public UseRGBSeparatedColors As Boolean = False
    ''' <summary>
    ''' This initializer reads the Path property while the object is being constructed, so
    ''' MyData.Mods must already hold its path when a new instance is created.
    ''' </summary>
    Public MetallicData As New ClassSCSDataMetallicPaint With {.Path = Path & "Metallic\"}

    Public UnlockLevel As Integer = 1
    Public Price As Integer = 100
    Public CreatePlayerLogo As Boolean = True
    Public TextureScale As Single = 1.0F

    Public OwnedTrailerPositionName As String = ""
    Public OwnedTrailerMetallic As Boolean = False

    Public CreateAITrailers As Boolean = True
    Public AITrailersHD As Boolean = True
    Public AITrailersRear As Boolean = True
    Public AITrailersMultiplier As Integer = 1

    Public ReadOnly Property Path As String
        Get
            ' The path is rebuilt from the mods path on every read, so a change to the mods path
            ' takes effect at once.
            Return ((MyData.Mods.Path) & "My Company Logo\")
        End Get
    End Property

    Public ReadOnly Property BasePath As String
        Get
            Return Path & "Base\"
        End Get
    End Property

    ''' <summary>
    ''' The File to use for the (Metallic?) Paint.
    ''' </summary>
    ''' <returns>The Image.</returns>
    Public Property MyImage As Image
        Get
            Return GetValueMyImage()
        End Get
        Set(ByVal value As Image)
            _MyImage = value
        End Set
    End Property


    Public Sub Initialise()

        'Check for existing setting file
        If System.IO.File.Exists(Path & DataFilename) = True Then
            Dim Lines() As String = System.IO.File.ReadAllLines(Path & DataFilename)
            ' Values missing from the file keep their field defaults.
            ReadDataLines(Lines.ToList)
        End If

        'Load Metallic Data
        MetallicData.Load()

    End Sub

    Public Sub Save()
        'Check Directories
        If System.IO.Directory.Exists(Path) = False Then
            System.IO.Directory.CreateDirectory(Path)
        End If

        If System.IO.File.Exists(Path & DataFilename) = True Then
            System.IO.File.Delete(Path & DataFilename)
        End If

        ' GetDataLines writes keywords in the same form that ReadDataLines expects, so a saved
        ' file reads back into the same fields.
        System.IO.File.WriteAllLines(Path & DataFilename, GetDataLines)

        'Save the Images
        If _MyImage IsNot Nothing Then
            If System.IO.File.Exists(Path & "Company Logo.png") = True Then System.IO.File.Delete(Path & "Company Logo.png")
            ' Copying into a new Bitmap means the PNG is written from a separate bitmap, which is
            ' disposed straight after saving. The path's backslashes are changed to the platform
            ' separator.
            Dim NewBmp As New Bitmap(_MyImage)
            NewBmp.Save((Path & "Company Logo.png").Replace("\", IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Png)
            NewBmp.Dispose()
        End If

        ' The original image is saved on every Save, whether or not a logo image is set.
        SaveOriginalImage()


        If MetallicPaint = True Then
            'Save Metallic Data if enabled.
            MetallicData.Save()
        End If
    End Sub

    Public Sub SaveOriginalImage()
        If Me.OriginalImage IsNot Nothing Then
            ' The fixed file name is set before every save, so whatever name the original image
            ' had is replaced.
            Me.OriginalImage.FilenameNoExtension = "Company Logo Original"
            Me.OriginalImage.Save()
        End If

    End Sub

    ''' <summary>
    ''' TempModName is passed ByRef but is only read here. The returned text is the template with
    ''' every placeholder replaced, or an empty string when the resource is missing.
    ''' </summary>
    Public Function GetDefFile(TempGame As ClassSCS.EGame, TempAccessoryName As String, TempTruckName As String, ByRef TempModName As String, TempIconName As String, TempTobjFilename As String, TempAlternateUVSet As Boolean, TempSuitableFor As List(Of String), TempFlakeNoiseName As String) As String
        'Get default Truck Def Text from the resources
        Dim returntext As String = ""
        ' The resource key is the game enum's name followed by "-Truck-Paintjob-Def".
        Dim TempText As String = CStr(MyLibs.SourceFiles.GetResource(TempGame.ToString & "-Truck-Paintjob-Def"))
        Dim CreateSuitableForText As String
        'Check if Text file was received from resources
        If TempText <> "" Then
            'replace values
            TempText = TempText.Replace("[AccessoryName]", TempAccessoryName)
            TempText = TempText.Replace("[TruckName]", TempTruckName)
            TempText = TempText.Replace("[ModName]", TempModName)
            TempText = TempText.Replace("[Price]", Price.ToString)
            TempText = TempText.Replace("[UnlockLevel]", UnlockLevel.ToString)
            TempText = TempText.Replace("[IconName]", TempIconName)
            TempText = TempText.Replace("[TobjFilename]", TempTobjFilename)
            ' Channels are written as 0 to 1 fractions, e.g. 51 gives 0.2 and 191 about 0.749. The
            ' number format is culture invariant.
            TempText = TempText.Replace("[BaseColor]", (BaseColor.R / 255).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & (BaseColor.G / 255).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & (BaseColor.B / 255).ToString(System.Globalization.CultureInfo.InvariantCulture))
            ' The flag is written in lower case, "true" or "false".
            TempText = TempText.Replace("[Metallic]", MetallicPaint.ToString.ToLower)
            TempText = TempText.Replace("[MetallicColor]", (MetallicData.MetallicColor.R / 255).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & (MetallicData.MetallicColor.G / 255).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & (MetallicData.MetallicColor.B / 255).ToString(System.Globalization.CultureInfo.InvariantCulture))
            TempText = TempText.Replace("[FlakeColor]", (MetallicData.FlakeColor.R / 255).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & (MetallicData.FlakeColor.G / 255).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & (MetallicData.FlakeColor.B / 255).ToString(System.Globalization.CultureInfo.InvariantCulture))
            ' The invariant culture keeps a dot as the decimal separator, whatever the machine's
            ' locale.
            TempText = TempText.Replace("[FlipStrength]", Convert.ToString(MetallicData.FlipStrength, System.Globalization.CultureInfo.InvariantCulture))
            TempText = TempText.Replace("[FlakeScale]", Convert.ToString(MetallicData.FlakeScale, System.Globalization.CultureInfo.InvariantCulture))
            TempText = TempText.Replace("[FlakeShininess]", Convert.ToString(MetallicData.FlakeShininess, System.Globalization.CultureInfo.InvariantCulture))
            TempText = TempText.Replace("[FlakeDensity]", Convert.ToString(MetallicData.FlakeDensity, System.Globalization.CultureInfo.InvariantCulture))
            TempText = TempText.Replace("[FlakeRolloff]", Convert.ToString(MetallicData.FlakeRolloff, System.Globalization.CultureInfo.InvariantCulture))
            TempText = TempText.Replace("[FlakeNoiseName]", TempFlakeNoiseName)
            ' Unlike [Metallic], this placeholder is filled with Boolean.ToString casing, "True"
            ' or "False".
            TempText = TempText.Replace("[AlternateUVSet]", TempAlternateUVSet.ToString)

            CreateSuitableForText = ""
            If TempSuitableFor.Count > 0 Then
                For Each Item As String In TempSuitableFor
                    ' Each entry becomes its own quoted line, so ["a","b"] gives two
                    ' suitable_for[] lines. With an empty list the placeholder is replaced by
                    ' nothing.
                    CreateSuitableForText &= "suitable_for[]: """ & Item & """" & vbNewLine
                Next
            End If
            TempText = TempText.Replace("[SuitableFor]", CreateSuitableForText)

            'Return DEF.
            returntext = TempText

        Else 'Source File could not be read.
            ' The error is shown to the user and an empty string is returned.
            MyLibs.UI.ShowError("ClassDataCompanyLogo:GetDefFile: Could not get Resource.")

        End If

        Return returntext
    End Function

    ''' <summary>
    ''' Adjust Values for trial/free license.
    ''' </summary>
    Public Function AdjustForLicense() As List(Of String)
        Dim returnlist As New List(Of String)

        ' Only the free license changes a value here: the texture scale is halved. The returned
        ' messages tell the caller what was altered, and the list is empty otherwise. Other
        ' licenses leave TextureScale as it is.
        If MyData.Config.SoftwareLicense = ClassConfig.ESoftwareLicense.Free Then
            TextureScale = 0.5F
            returnlist.Add("Texture Resolution has been modified.")
        End If

        Return returnlist
    End Function

    Private Function GetValueMyImage() As Image
        Dim returnimage As Image = Nothing

        'Return in Memory PreviewImage or Load from Disk.
        If _MyImage IsNot Nothing Then
            returnimage = _MyImage
        ElseIf System.IO.File.Exists(Path & "Company Logo" & ".png") = True Then
            ' A Bitmap opened from a file keeps that file locked, so the image is copied into a
            ' new Bitmap and the file-backed one is disposed. This releases the PNG so Save can
            ' delete and rewrite it later.
            Dim TempImage As Bitmap = New Bitmap((Path & "Company Logo" & ".png").Replace("\", IO.Path.DirectorySeparatorChar))
            _MyImage = New Bitmap(TempImage)
            returnimage = _MyImage
            TempImage.Dispose()
            TempImage = Nothing
        End If

        Return returnimage
    End Function

    Private Sub ReadDataLines(TempLines As List(Of String))
        ' Lines are read as keyword/value pairs. The a += 1 inside each case skips the value line,
        ' and the For loop's step then moves on to the next keyword.
        For a As Integer = 0 To TempLines.Count - 1
            Select Case TempLines(a)
                Case "[MetallicPaint]"
                    Me.MetallicPaint = CBool(TempLines(a + 1))
                    a += 1
                Case "[BaseColor]"
                    Me.BaseColor = MyLibs.Graphics.GetColorFromHexABGR(TempLines(a + 1))
                    a += 1
                Case "[UnlockLevel]"
                    Me.UnlockLevel = CInt(TempLines(a + 1))
                    a += 1
                Case "[Price]"
                    Me.Price = CInt(TempLines(a + 1))
                    a += 1
                Case "[TextureScale]"
                    Me.TextureScale = CSng(TempLines(a + 1))
                    a += 1
                Case "[PlayerLogo]"
                    Me.CreatePlayerLogo = CBool(TempLines(a + 1))
                    a += 1
                ' The file keyword says "Location" while the field is OwnedTrailerPositionName;
                ' both reading and writing use this spelling.
                Case "[OwnedTrailerLocationName]"
                    Me.OwnedTrailerPositionName = TempLines(a + 1)
                    a += 1
                Case "[OwnedTrailerMetallic]"
                    Me.OwnedTrailerMetallic = CBool(TempLines(a + 1))
                    a += 1
                Case "[CreateAITrailers]"
                    Me.CreateAITrailers = CBool(TempLines(a + 1))
                    a += 1
                Case "[AITrailersHD]"
                    Me.AITrailersHD = CBool(TempLines(a + 1))
                    a += 1
                Case "[AITrailersRear]"
                    Me.AITrailersRear = CBool(TempLines(a + 1))
                    a += 1
                Case "[AITrailersMultiplier]"
                    Me.AITrailersMultiplier = CInt(TempLines(a + 1))
                    a += 1
                Case Else
                    ' An unknown keyword stops reading at that point, so settings after it keep
                    ' their current values.
                    MyLibs.UI.ShowError("ClassDataCompanyLogo:ReadDataLines: Unknown Keyword: " & TempLines(a))
                    Exit Sub
            End Select
        Next
    End Sub

    Private Function GetDataLines() As List(Of String)
        ' The pairs are written in a fixed order. Each keyword here must match a case in
        ' ReadDataLines, or reading stops at it.
        Return {"[MetallicPaint]", Me.MetallicPaint.ToString,
            "[BaseColor]", MyLibs.Graphics.GetHexColorFromABGR(Me.BaseColor, True),
            "[UnlockLevel]", Me.UnlockLevel.ToString,
            "[Price]", Me.Price.ToString,
            "[TextureScale]", Me.TextureScale.ToString,
            "[PlayerLogo]", Me.CreatePlayerLogo.ToString,
            "[OwnedTrailerLocationName]", Me.OwnedTrailerPositionName.ToString,
            "[OwnedTrailerMetallic]", Me.OwnedTrailerMetallic.ToString,
            "[CreateAITrailers]", Me.CreateAITrailers.ToString,
            "[AITrailersHD]", Me.AITrailersHD.ToString,
            "[AITrailersRear]", Me.AITrailersRear.ToString,
            "[AITrailersMultiplier]", Me.AITrailersMultiplier.ToString
            }.ToList
    End Function

End Class
