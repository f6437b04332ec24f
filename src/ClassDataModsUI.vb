''' <summary>
''' Stores the route-advisor UI mod settings, saves them to a per-game text file and writes them
''' into the game's SII data. Load reads that file through ReadDataLines, and Save writes it from
''' GetDataLines. The two share one format: a bracketed header line followed by one value line, so
''' any change to a header must be made in both places. SetData writes into ClassSCSSIIFile objects
''' taken from the caller's dictionary, and it touches only the entries whose Include flag is set.
''' For the location it uses only RouteAdviserAbsoluteLocation, while RouteAdviserLocation is only
''' saved and loaded.
''' </summary>
Public Class ClassDataModsUI

#Region "Constants"

    Public Const ScreenWidthBase As Integer = 1440
    Public Const ScreenHeightBase As Integer = 900

#End Region

#Region "Variables"

    ''' <summary>
    ''' When False, SetData skips the whole location block, so the adviser SII entry is not even
    ''' looked up in the dictionary.
    ''' </summary>
    Public IncludeAdviserLocationInMod As Boolean = False
    Public RouteAdviserLocation As Point = New Point(0, 0)
    ''' <summary>
    ''' SetData treats X as the left edge and X + 386 as the right edge, and Y as the bottom and Y +
    ''' 461 as the top; for example, (100, 50) gives l=100, r=486, b=50 and t=511.
    ''' </summary>
    Public RouteAdviserAbsoluteLocation As Point = New Point(0, 0)
    Public IncludeAdviserMapNavigation As Boolean = False
    ''' <summary>
    ''' These defaults (red line, green arrows) are not equal to an empty Color, so GetDataLines
    ''' writes both colour entries unless the first colour is set to Nothing.
    ''' </summary>
    Public RouteAdviserMapNavigationColor As Color = Color.FromArgb(255, 0, 0)
    Public RouteAdviserMapNavigationArrowsColor As Color = Color.FromArgb(0, 255, 0)

#End Region

#Region "Properties and Functions"

    ''' <summary>
    ''' The mods path is joined directly with no separator, so MyData.Mods.Path must already end in
    ''' a backslash for "UI\" to become a subfolder.
    ''' </summary>
    Public ReadOnly Property Path As String
        Get
            Return MyData.Mods.Path & "UI\"
        End Get
    End Property

    Public ReadOnly Property BasePath As String
        Get
            Return MyData.Mods.Path & "UI\Base\"
        End Get
    End Property

    Public ReadOnly Property Filename As String
        Get
            ' The current game's name is part of the file name, so each game keeps its own
            ' settings; a game whose ToString is "X" reads and writes "UI Data X.txt" under Path.
            Return "UI Data " & MyData.SCS.CurrentGame.ToString & ".txt"
        End Get
    End Property

    Public Sub [Load]()
        ' If the file is missing, every field keeps its current value, which on a new instance is
        ' the default above.
        If System.IO.File.Exists(Path & Filename) Then
            Dim TempDataLines As String() = System.IO.File.ReadAllLines(Path & Filename)
            ReadDataLines(TempDataLines.ToList)
        End If
    End Sub

    Public Sub [Save]()
        ' The folder is created first because WriteAllLines fails when the directory does not
        ' exist.
        If System.IO.Directory.Exists(Path) = False Then
            System.IO.Directory.CreateDirectory(Path)
        End If
        If System.IO.File.Exists(Path & Filename) Then
            ' An existing file is sent to the recycle bin rather than overwritten in place, and
            ' then WriteAllLines creates a new file with the current values.
            MyLibs.Files.SendFileToRecycleBin(Path & Filename)
        End If
        System.IO.File.WriteAllLines(Path & Filename, GetDataLines)
    End Sub

    Public Sub SetData(ByRef TempSIIFiles As Dictionary(Of String, ClassSCSSIIFile))
        ' The dictionary indexer throws KeyNotFoundException if the caller did not load the
        ' "<game>_Base_ui_adviser_sii" entry, so that file must be in the dictionary whenever this
        ' flag is True.
        If IncludeAdviserLocationInMod Then
            Dim TempSIIBase As ClassSCSSIIFile = TempSIIFiles(MyData.SCS.CurrentGame.ToString & "_Base_ui_adviser_sii")
            ' For each edge, the coords and area keys get the same value; the standard block here
            ' and the uk block below get identical numbers.
            TempSIIBase.SetKeywordValue("_nameless._.advisor.standard.coords_l", RouteAdviserAbsoluteLocation.X.ToString)
            TempSIIBase.SetKeywordValue("_nameless._.advisor.standard.area_l", RouteAdviserAbsoluteLocation.X.ToString)
            TempSIIBase.SetKeywordValue("_nameless._.advisor.standard.coords_r", (RouteAdviserAbsoluteLocation.X + 386).ToString)
            TempSIIBase.SetKeywordValue("_nameless._.advisor.standard.area_r", (RouteAdviserAbsoluteLocation.X + 386).ToString)
            TempSIIBase.SetKeywordValue("_nameless._.advisor.standard.coords_b", RouteAdviserAbsoluteLocation.Y.ToString)
            TempSIIBase.SetKeywordValue("_nameless._.advisor.standard.area_b", RouteAdviserAbsoluteLocation.Y.ToString)
            TempSIIBase.SetKeywordValue("_nameless._.advisor.standard.coords_t", (RouteAdviserAbsoluteLocation.Y + 461).ToString)
            TempSIIBase.SetKeywordValue("_nameless._.advisor.standard.area_t", (RouteAdviserAbsoluteLocation.Y + 461).ToString)
            ' The 0049c8dd1 entry's left and bottom edges change only when the coordinate is
            ' negative; a value of zero or more leaves them as they were in the base file.
            If RouteAdviserAbsoluteLocation.X < 0 Then
                TempSIIBase.SetKeywordValue("_nameless.0049c8dd1.coords_l", RouteAdviserAbsoluteLocation.X.ToString)
                TempSIIBase.SetKeywordValue("_nameless.0049c8dd1.area_l", RouteAdviserAbsoluteLocation.X.ToString)
            End If
            If RouteAdviserAbsoluteLocation.Y < 0 Then
                TempSIIBase.SetKeywordValue("_nameless.0049c8dd1.coords_b", RouteAdviserAbsoluteLocation.Y.ToString)
                TempSIIBase.SetKeywordValue("_nameless.0049c8dd1.area_b", RouteAdviserAbsoluteLocation.Y.ToString)
            End If
            TempSIIBase.SetKeywordValue("_nameless._.advisor.uk.coords_l", RouteAdviserAbsoluteLocation.X.ToString)
            TempSIIBase.SetKeywordValue("_nameless._.advisor.uk.area_l", RouteAdviserAbsoluteLocation.X.ToString)
            TempSIIBase.SetKeywordValue("_nameless._.advisor.uk.coords_r", (RouteAdviserAbsoluteLocation.X + 386).ToString)
            TempSIIBase.SetKeywordValue("_nameless._.advisor.uk.area_r", (RouteAdviserAbsoluteLocation.X + 386).ToString)
            TempSIIBase.SetKeywordValue("_nameless._.advisor.uk.coords_b", RouteAdviserAbsoluteLocation.Y.ToString)
            TempSIIBase.SetKeywordValue("_nameless._.advisor.uk.area_b", RouteAdviserAbsoluteLocation.Y.ToString)
            TempSIIBase.SetKeywordValue("_nameless._.advisor.uk.coords_t", (RouteAdviserAbsoluteLocation.Y + 461).ToString)
            TempSIIBase.SetKeywordValue("_nameless._.advisor.uk.area_t", (RouteAdviserAbsoluteLocation.Y + 461).ToString)
        End If
        If IncludeAdviserMapNavigation Then
            Dim TempSIIBase As ClassSCSSIIFile = TempSIIFiles(MyData.SCS.CurrentGame.ToString & "_Base_def_map_data_sii")
            ' The colours are converted with the flag set to True here, while Save uses False, so
            ' the text in the SII file and in the settings file are produced differently.
            TempSIIBase.SetKeywordValue(".map.data.navigation_color", MyLibs.Graphics.GetHexColorFromABGR(RouteAdviserMapNavigationColor, True))
            TempSIIBase.SetKeywordValue(".map.data.navigation_arrow_color", MyLibs.Graphics.GetHexColorFromABGR(RouteAdviserMapNavigationArrowsColor, True))
        End If
    End Sub

    Private Sub ReadDataLines(TempLines As List(Of String))
        ' Each known header reads the line after it as its value and adds 1 to TempIndex before
        ' Continue For, and the loop then adds its own 1, so the value line is never taken for a
        ' header. Every header must therefore be followed by a value line.
        For TempIndex As Integer = 0 To TempLines.Count - 1 Step 1
            Dim TempLine As String = TempLines(TempIndex)
            Select Case TempLine
                Case "[RouteAdvisorLocation]"
                    ' The value must be "x,y", and Val reads each part as a number; for example,
                    ' "120,-35" becomes Point(120, -35), and text that is not numeric gives 0.
                    Dim TempParts As String() = TempLines(TempIndex + 1).Split(",")
                    RouteAdviserLocation = New Point(Val(TempParts(0)), Val(TempParts(1)))
                    TempIndex += 1
                    Continue For
                Case "[RouteAdvisorAbsoluteLocation]"
                    Dim TempParts As String() = TempLines(TempIndex + 1).Split(",")
                    RouteAdviserAbsoluteLocation = New Point(Val(TempParts(0)), Val(TempParts(1)))
                    TempIndex += 1
                    Continue For
                Case "[RouteAdviserMapNavigationColor]"
                    RouteAdviserMapNavigationColor = MyLibs.Graphics.GetColorFromHexABGR(TempLines(TempIndex + 1))
                    TempIndex += 1
                    Continue For
                Case "[RouteAdviserMapNavigationArrowsColor]"
                    RouteAdviserMapNavigationArrowsColor = MyLibs.Graphics.GetColorFromHexABGR(TempLines(TempIndex + 1))
                    TempIndex += 1
                    Continue For
                Case Else
                    ' Any other line, including a blank one, shows an error and stops parsing, so
                    ' entries after it keep their previous values.
                    MyLibs.UI.ShowError("ClassDataModsUI:ReadDataLines: Unknown Keyword: " & TempLines(TempIndex))
                    Exit For
            End Select
        Next
    End Sub

    Private Function GetDataLines() As List(Of String)
        Dim TempExportList As New List(Of String)
        ' The headers are spelled "Advisor" while the fields are spelled "Adviser"; ReadDataLines
        ' matches these exact strings, so the spellings must stay in step.
        TempExportList.Add("[RouteAdvisorLocation]")
        TempExportList.Add(RouteAdviserLocation.X.ToString & "," & RouteAdviserLocation.Y.ToString)
        TempExportList.Add("[RouteAdvisorAbsoluteLocation]")
        TempExportList.Add(RouteAdviserAbsoluteLocation.X.ToString & "," & RouteAdviserAbsoluteLocation.Y.ToString)
        With TempExportList
            ' Comparing with Nothing compares with the empty Color, and both colour pairs are
            ' written or left out together based only on the first colour.
            If RouteAdviserMapNavigationColor <> Nothing Then
                .Add("[RouteAdviserMapNavigationColor]")
                .Add(MyLibs.Graphics.GetHexColorFromABGR(RouteAdviserMapNavigationColor, False))
                .Add("[RouteAdviserMapNavigationArrowsColor]")
                .Add(MyLibs.Graphics.GetHexColorFromABGR(RouteAdviserMapNavigationArrowsColor, False))
            End If
        End With
        Return TempExportList
    End Function

#End Region

End Class
