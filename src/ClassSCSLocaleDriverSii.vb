''' <summary>
''' Builds the text of a driver-name locale SII file from a template resource, filling in driver
''' lines and a language. ClassSCSLocaleDriverData holds one driver's index, sex and name; AddDriver
''' queues such entries, and GetFileText turns each into a name[index] line. The game's own driver
''' names are read from the base locale archive and can pad the output with originals past the last
''' added driver. Female names carry a leading "+": GetDriverLine adds it and
''' GetOriginalDriversSiiData strips it.
''' </summary>
Public Class ClassSCSLocaleDriverData
    Public Idx As Integer = 0, Sex As ClassDataModsDriversDriver.ESex = ClassDataModsDriversDriver.ESex.Male, Name As String = ""
End Class

Public Class ClassSCSLocaleDriverSii

    Public Language As String = ""

    Private DriversSiiData As New List(Of ClassSCSLocaleDriverData)

    Public Shared Function GetOriginalDriversCount() As Integer
        ' Reloads and parses the base locale entry on every call, and returns 0 when the entry is
        ' missing.
        Return ClassSCSLocaleDriverSii.GetOriginalDriverNames.Count
    End Function

    Public Shared Function GetOriginalDriverNames() As List(Of String)
        Dim TempResult As New List(Of String)
        Dim TempSII As New ClassSCSSIIFile
        Dim TempEntry As ClassSCSBaseEntry = MyData.SCS.BaseFiles.GetEntry(MyData.SCS.GameFolder(ClassSCS.EGame.NotSet, True) & "locale.scs", 6501576069818305187UL)
        If TempEntry IsNot Nothing Then
            TempSII.LoadFromText(TempEntry.GetExtractedDataAsString, "")
            ' Only the values of name[...] keywords are kept, in the order the dictionary returns
            ' them.
            Dim TempKeywordsNames As Dictionary(Of String, String) = TempSII.GetKeywordsStartingWith("name[")
            For Each TempKeyname As KeyValuePair(Of String, String) In TempKeywordsNames
                TempResult.Add(TempKeyname.Value)
            Next
        Else
            UI.ShowError("ClassDataModsDriversMod.GenerateBaseContent: Could not get Drivers Entry.")
        End If

        Return TempResult
    End Function

    Public Sub AddDriver(TempDriverIdx As Integer, TempDriverSex As ClassDataModsDriversDriver.ESex, TempDriverName As String)
        Dim TempSCSLocaleDriverData As New ClassSCSLocaleDriverData With {
            .Idx = TempDriverIdx,
            .Sex = TempDriverSex,
            .Name = TempDriverName
        }
        DriversSiiData.Add(TempSCSLocaleDriverData)
    End Sub

    Public Function GetFileText(Optional TempAddMissingDrivers As Boolean = False) As String
        Dim TempFileText As String = My.Resources.LocaleDriverSii
        Dim TempDriverLinesText As String = ""
        For Each TempDriverData As ClassSCSLocaleDriverData In DriversSiiData
            TempDriverLinesText &= GetDriverLine(TempDriverData) & vbNewLine
        Next

        ' Add Missing Drivers code. Includes ClassSCS.GenerateBaseContent
        If TempAddMissingDrivers Then
            ' Example: with 3 added drivers and 10 originals, originals 3 through 9 are appended
            ' after the added lines. Originals are chosen by position, not by the Idx values of
            ' the added drivers.
            If GetOriginalDriversCount() > DriversSiiData.Count Then
                Dim TempOriginalDriversSiiData As Dictionary(Of Integer, ClassSCSLocaleDriverData) = GetOriginalDriversSiiData()
                For X As Integer = DriversSiiData.Count To TempOriginalDriversSiiData.Count - 1
                    TempDriverLinesText &= GetDriverLine(TempOriginalDriversSiiData(X)) & vbNewLine
                Next
            End If
        End If

        ' Each driver line ends with a newline. A placeholder that is absent from the template is
        ' simply not replaced.
        TempFileText = TempFileText.Replace("[Drivers]", TempDriverLinesText)
        TempFileText = TempFileText.Replace("[Language]", Language)

        Return TempFileText
    End Function

    Private Function GetDriverLine(ByRef TempDriverData As ClassSCSLocaleDriverData) As String
        Dim TempDriverLine As String = ""

        If TempDriverData.Sex = ClassDataModsDriversDriver.ESex.Male Then
            ' Example: Idx 4, male, name N gives    name[4]: "N". Any sex other than Male gets a
            ' "+" before the name inside the quotes.
            TempDriverLine = "   name[" & TempDriverData.Idx.ToString & "]: " & """" & TempDriverData.Name & """"
        Else
            TempDriverLine = "   name[" & TempDriverData.Idx.ToString & "]: " & """" & "+" & TempDriverData.Name & """"
        End If

        Return TempDriverLine
    End Function

    Private Function GetOriginalDriversSiiData() As Dictionary(Of Integer, ClassSCSLocaleDriverData)
        Dim TempResult As New Dictionary(Of Integer, ClassSCSLocaleDriverData)
        Dim TempDriverNames As List(Of String) = GetOriginalDriverNames()
        ' Indices follow the order of the names, starting at 0, not the numbers inside the
        ' original keys.
        Dim TempIdx As Integer = 0
        For Each TempName As String In TempDriverNames
            Dim TempSCSLocaleDriverData As New ClassSCSLocaleDriverData
            If TempName.StartsWith("+") Then
                TempSCSLocaleDriverData.Idx = TempIdx
                TempSCSLocaleDriverData.Name = TempName.Substring(1)
                TempSCSLocaleDriverData.Sex = ClassDataModsDriversDriver.ESex.Female
            Else
                TempSCSLocaleDriverData.Idx = TempIdx
                TempSCSLocaleDriverData.Name = TempName
                TempSCSLocaleDriverData.Sex = ClassDataModsDriversDriver.ESex.Male
            End If
            TempResult.Add(TempIdx, TempSCSLocaleDriverData)
            TempIdx += 1
        Next
        Return TempResult
    End Function

End Class
