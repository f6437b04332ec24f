''' <summary>
''' Groups SCS helpers: loading SII data from resources or base archives, reading PIM, PMD/PMG and
''' OBJ geometry, building TOBJ bytes, parsing hex-encoded number lists and listing .scs archives.
''' GetWorkCountForLoadingPMGFileData and GetPMGFileData branch on the same extensions, so the first
''' counts the lines of the same .pim and .obj files the second reads. GetSinglesFromHexLine and
''' GetDoublesFromHexLine share the private GetNextValue, which consumes its ByRef string one
''' space-separated token per call. Game-specific lookups rely on MyData.SCS for the current game
''' and its folder.
''' </summary>
Public Class ClassLibSCS

    Public Sub ShowFileRestrictedMessage(TempFileName As String)
        '=========================================================
        UI.ShowError("The creator of the file:" & vbNewLine & TempFileName & vbNewLine &
              " has requested that BEM doesn't extract the items within it." & vbNewLine &
              vbNewLine & "You will need to search the internet to find another software to extract the file.")
        '=========================================================

    End Sub

    Public Function GetSCSSIIFile(TempGame As ClassSCS.EGame, TempSIIFilename As String) As ClassSCSSIIFile
        '==============================================================
        Dim TempSIIFile As New ClassSCSSIIFile
        Dim TempResourceName As String
        '==============================================================
        If TempGame = ClassSCS.EGame.NotSet Then
            ' With NotSet the filename is used as given; otherwise the game enum's name is
            ' prefixed, so the lookup is <GameName><TempSIIFilename>.
            TempResourceName = TempSIIFilename
        Else
            TempResourceName = TempGame.ToString & TempSIIFilename
        End If
        '==============================================================
        Dim TempData As String = SourceFiles.GetResource(TempResourceName)
        ' The returned object is handed to LoadFromText as text, together with the resource name
        ' including any game prefix.
        TempSIIFile.LoadFromText(TempData, TempResourceName)

        Return TempSIIFile

    End Function

    Public Function GetSCSSIIFileFromBase(TempBaseFilename As String, TempGame As ClassSCS.EGame, TempItemName As String) As ClassSCSSIIFile
        '==============================================================
        Dim TempSIIFile As New ClassSCSSIIFile
        '==============================================================
        Dim TempBase As ClassSCSBaseFile
        ' The base file path is the NotSet game folder from MyData.SCS joined to TempBaseFilename,
        ' so TempBaseFilename is relative to that folder.
        TempBase = MyData.SCS.BaseFiles.GetSCSBaseFile(MyData.SCS.GameFolder(ClassSCS.EGame.NotSet, True) & TempBaseFilename)
        TempSIIFile.LoadFromEntry(TempItemName)
        Return TempSIIFile

    End Function

    Public Function GetWorkCountForLoadingPMGFileData(TempFilename As String) As Integer
        '============================================================
        Dim TempCount As Integer = 0
        '================================================================================================
        Dim TempLines As New List(Of String)
        '------------------------------------------------------------------------------------------------
        If TempFilename.ToLower.EndsWith(".pim") Then
            ' Each line is one unit of work, so a 1,200-line OBJ or PIM gives 1200.
            TempLines = IO.File.ReadAllLines(TempFilename).ToList
            TempCount += TempLines.Count
        ElseIf TempFilename.ToLower.EndsWith(".pmd") Or TempFilename.ToLower.EndsWith(".pmg") Then
        ElseIf TempFilename.ToLower.EndsWith(".obj") Then
            TempLines = IO.File.ReadAllLines(TempFilename).ToList
            TempCount += TempLines.Count
        End If

        ' PMD, PMG and any other extension leave the count at 0; extension tests are
        ' case-insensitive through ToLower.
        Return TempCount

    End Function

    Public Function GetPMGFileData(TempFilename As String) As ClassSCSPimFile
        Dim MyCursor As Cursor = Cursor.Current
        '+++++++++++++++++++++++++++++++++++++++++
        Dim TempPimFile As ClassSCSPimFile = Nothing
        '-----------------------------------------
        Try
            ' The wait cursor is restored both after the branch below and in the Catch.
            General.SetWaitCursor()
            '=======================================================================================================
            Dim TempLines As New List(Of String)
            ' Nothing is returned for an unknown extension, when the PMD/PMG builder yields no
            ' sections, or after any exception.
            If TempFilename.ToLower.EndsWith(".pim") Then
                TempLines = IO.File.ReadAllLines(TempFilename).ToList
                TempPimFile = New ClassSCSPimFile
                TempPimFile.ReadLines(TempLines)
            ElseIf TempFilename.ToLower.EndsWith(".pmd") Or TempFilename.ToLower.EndsWith(".pmg") Then
                Dim TempPimBuilder As Dictionary(Of String, List(Of String)) = Files.ConverterPix.GetFileLinesPimPit(TempFilename)
                ' A non-empty result must hold a "PIM" key, otherwise Item throws
                ' KeyNotFoundException into the Catch.
                If TempPimBuilder.Count > 0 Then
                    TempPimFile = New ClassSCSPimFile
                    TempPimFile.ReadLines(TempPimBuilder.Item("PIM"))
                End If
            ElseIf TempFilename.ToLower.EndsWith(".obj") Then
                TempLines = IO.File.ReadAllLines(TempFilename).ToList
                TempPimFile = New ClassSCSPimFile
                ' OBJ text goes through ReadLinesOBJ rather than ReadLines.
                TempPimFile.ReadLinesOBJ(TempLines)
            Else
                UI.ShowError("ClassLibSCS:GetPMGFileData: Unknown file extension: " & TempFilename)
            End If
            '=======================================================================================================
            General.SetDefaultCursor()
            '-------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            General.SetDefaultCursor()
            UI.ShowError("ClassLibSCS: GetPMGFileData: Error: " & ex.Message)
        End Try
        '=================================
        Return TempPimFile

    End Function

    Public Function GetTobjFileWithHeader(TempDDSFilename As String, TempHeader() As Byte) As Byte()
        '======================================================================================================
        Dim FinalData() As Byte = TempHeader
        '======================================================================================================
        Try
            ' Encoding.ASCII replaces each non-ASCII character with "?", so every character of the
            ' name becomes exactly one byte.
            Dim TempFileNameBytes As Byte() = Text.Encoding.ASCII.GetBytes(TempDDSFilename)
            ' The name bytes follow TempHeader, and the byte at index 40 of the combined array
            ' then records the name length; if the array does not reach index 40 the assignment
            ' throws into the Catch.
            FinalData = General.AddBytesToByteArray(FinalData, TempFileNameBytes)
            ' A Byte holds at most 255, hence the limit; a longer name is still appended, but
            ' index 40 keeps whatever TempHeader had there.
            If TempFileNameBytes.Count <= 255 Then
                FinalData(40) = TempFileNameBytes.Count
            Else
                UI.ShowError("ClassLibSCS: GetTobjFileWithBasicHeader: Error:" & vbNewLine & " Header is longer than 255 bytes, the software will have to be modified to accept longer names.")
            End If
        Catch ex As Exception
            UI.ShowError("ClassLibSCS: GetTobjFileWithBasicHeader: Error: " & ex.Message)
        End Try
        '======================================================================================================
        Return FinalData

    End Function

    Public Function GetSinglesFromHexLine(TempLine As String) As List(Of Single)
        'Generally used in a Car Shadow Blobs
        '=======================================================
        Dim TempCoords As New List(Of Single)
        '======================================================
        Dim TempValues As String = TempLine.Substring(TempLine.IndexOf("(") + 1)
        ' Only the text between the first "(" and the following ")" is parsed; with no "(" IndexOf
        ' gives -1 and parsing starts at 0, and with no ")" Substring(0, -1) throws
        ' ArgumentOutOfRangeException.
        TempValues = TempValues.Substring(0, TempValues.IndexOf(")"))
        '----------------------------------------------------------------------
        Dim NewFloats As New List(Of Single)
        '----------------------------------------------------------
        Dim NewValue As String = GetNextValue(TempValues)
        ' GetNextValue consumes TempValues, so "x (&1 &2)" yields "&1", then "&2", then "", which
        ' ends the loop.
        Do Until NewValue = ""
            If NewValue.StartsWith("&") Then
                NewFloats.Add(MyLibs.Math.GetSingleFromHexFloat(NewValue))
            Else
                MsgBox("ClassLibScs: GetSinglesFromHexLine: Value does not start with '&': " & NewValue)
                ' Not caught here: after the message box the FormatException reaches the caller,
                ' and no partial list is returned.
                Throw New FormatException("ClassLibScs: GetSinglesFromHexLine: Value does not start with '&': " & NewValue)
            End If
            NewValue = GetNextValue(TempValues)
        Loop
        '----------------------------------------------------------

        Return NewFloats

    End Function

    Public Function GetDoublesFromHexLine(TempLine As String) As List(Of Double)
        'Generally used in a Car Shadow Blobs
        '===========================================================
        Dim TempCoords As New List(Of Double)
        '===========================================================
        Dim TempValues As String = TempLine.Substring(TempLine.IndexOf("(") + 1)
        TempValues = TempValues.Substring(0, TempValues.IndexOf(")"))
        '----------------------------------------------------------------------
        Dim NewFloats As New List(Of Double)
        '----------------------------------------------------------
        Dim NewValue As String = GetNextValue(TempValues)
        ' Same tokenising as GetSinglesFromHexLine; each token goes through the same
        ' GetSingleFromHexFloat helper and is widened to Double when added.
        Do Until NewValue = ""
            If NewValue.StartsWith("&") Then
                NewFloats.Add(MyLibs.Math.GetSingleFromHexFloat(NewValue))
            Else
                MsgBox("ClassLibScs: GetSinglesFromHexLine: Value does not start with '&': " & NewValue)
                Throw New FormatException("ClassLibScs: GetSinglesFromHexLine: Value does not start with '&': " & NewValue)
            End If
            NewValue = GetNextValue(TempValues)
        Loop
        '----------------------------------------------------------

        Return NewFloats

    End Function


    Public Function GetBaseFiles(Optional TempGame As ClassSCS.EGame = ClassSCS.EGame.NotSet, Optional TempIncludePath As Boolean = False) As List(Of String)
        '========================================================================================================================================================================================================================
        Dim TempBaseFiles As New List(Of String)
        '========================================================================================================================================================================================================================
        If TempGame = ClassSCS.EGame.NotSet Then TempGame = MyData.SCS.CurrentGame
        '========================================================================================================================================================================================================================
        If MyData.SCS.GameFolder(TempGame, True) <> "" Then
            ' NotSet falls back to MyData.SCS.CurrentGame, and an empty game folder yields an
            ' empty list; GetFiles without a SearchOption lists only that folder, not subfolders.
            For Each TempSCSFile As String In IO.Directory.GetFiles(MyData.SCS.GameFolder(TempGame, True), "*.scs")
                If TempIncludePath Then
                    TempBaseFiles.Add(TempSCSFile)
                Else
                    ' Only the text after the last "\" is kept, so D:\Game\base.scs gives
                    ' base.scs.
                    TempBaseFiles.Add(TempSCSFile.Substring(TempSCSFile.LastIndexOf("\") + 1))
                End If
            Next
        End If

        '========================================================================================================================================================================================================================
        Return TempBaseFiles

    End Function


    ''' <summary>
    ''' Trims, then splits at the first space: "  &amp;a   &amp;b " returns "&amp;a" and leaves
    ''' "&amp;b", the next call returns "&amp;b" and leaves "", and a call on "" returns "", the
    ''' stop signal callers test for. Only spaces separate tokens, so a tab stays inside one.
    ''' </summary>
    Private Function GetNextValue(ByRef TempData As String) As String
        '=====================================================
        Dim NewValue As String = ""
        '----------------------------------------------------------
        TempData = TempData.Trim
        If TempData.Contains(" ") Then
            NewValue = TempData.Substring(0, TempData.IndexOf(" ")).Trim
            TempData = TempData.Substring(TempData.IndexOf(" ")).Trim
        Else
            NewValue = TempData
            TempData = ""
        End If

        Return NewValue

    End Function

End Class
