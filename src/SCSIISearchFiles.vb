''' <summary>
''' As in "Scs Scripts" aka Sii
''' </summary>
Public Class ClassSCSSIIFile

    Public Filename As String = ""
    ''' <summary>
    ''' One entry per source line, in order and including comment and brace lines, so
    ''' GetModifiedText can rebuild the whole file.
    ''' </summary>
    Public Data As New List(Of ClassSCSSIILineData)
    ''' <summary>
    ''' Set by SetKeywordValue even when the keyword is not found.
    ''' </summary>
    Public Modified As Boolean = False


    Public Sub LoadFromEntry(ByVal TempEntryFileName As String)
        Dim TempEntry = MyData.SCS.BaseFiles.GetEntry(TempEntryFileName)
        If TempEntry IsNot Nothing Then
            LoadFromText(TempEntry.GetExtractedDataAsString, TempEntryFileName)

        Else
            MyLibs.UI.ShowError("Entry " & TempEntryFileName & " not found in base files.")
        End If
    End Sub


    Public Sub LoadFromText(ByVal TempText As String, ByVal TempFilename As String)

        ' Empty text leaves Filename and Data as they were.
        If TempText <> "" Then
            Filename = TempFilename
            Data.Clear()

            Dim TempLines = GetLinesFromText(TempText)
            Dim TempClassName = ""
            Dim TempClassBlockActive As Boolean = False
            For Each TempLine In TempLines
                If TempClassBlockActive = False Then
                    ' A line with both ":" and "{" opens a class block. That line, and every line
                    ' up to the one with "}", gets the class name as a keyword prefix. The closing
                    ' line itself gets no prefix.
                    If TempLine.Contains(":") And TempLine.Contains("{") Then
                        TempClassBlockActive = True
                        TempClassName = GetClassName(TempLine)
                        Data.Add(GetDataFromLine(TempClassName, TempLine))
                    Else
                        Data.Add(GetDataFromLine(TempClassName, TempLine))
                    End If
                Else
                    If TempLine.Contains("}") Then
                        TempClassBlockActive = False
                        TempClassName = ""
                        Data.Add(GetDataFromLine(TempClassName, TempLine))
                    Else
                        Data.Add(GetDataFromLine(TempClassName, TempLine))
                    End If
                End If
            Next

        End If

    End Sub

    Public Function GetModifiedText() As String
        Dim TempText As String = ""
        For Each TempKeyValuePair In Data
            ' Each line is followed by CRLF, including the last one.
            TempText &= TempKeyValuePair.RawLineModified & vbCrLf
        Next
        Return TempText
    End Function


    Public Function DoesKeywordExist(ByVal TempKeyword As String) As Boolean
        Dim TempExists As Boolean = False
        ' A missing keyword gives False, and GetKeywordValue then returns "", the same as an empty
        ' value.
        If FindDataByKeyword(TempKeyword) IsNot Nothing Then TempExists = True
        Return TempExists
    End Function


    Public Function GetKeywordValue(ByVal TempKeyword As String) As String
        Dim TempValue As String = ""

        Dim TempData = FindDataByKeyword(TempKeyword)
        If TempData IsNot Nothing Then TempValue = TempData.Value

        Return TempValue
    End Function


    Public Sub SetKeywordValue(ByVal TempKeyword As String, ByVal TempNewValue As String)
        Modified = True
        Dim TempData = FindDataByKeyword(TempKeyword)
        If TempData IsNot Nothing Then
            TempData.Value = TempNewValue
            TempData.Modified = True
        Else
            MyLibs.UI.ShowError("ClassSCSSIIFile: SetKeywordValue: Keyword '" & TempKeyword & "' not found in " & Filename)
        End If
    End Sub


    Public Function GetKeywordsStartingWith(ByVal TempStartsWithString As String) As Dictionary(Of String, String)
        Dim TempData As New Dictionary(Of String, String)

        For Each TempSIIData In Data
            If TempSIIData.Keyword.StartsWith(TempStartsWithString) Then
                ' A repeated array key ("name[]") is numbered by its place among the matches,
                ' so every value is kept. StartsWith is case-sensitive.
                Dim TempKeyword As String = TempSIIData.Keyword
                ' For example, matches "x.a", "x.b[]" and "x.b[]" give "x.a", "x.b[1]" and
                ' "x.b[2]", because the index is the count of entries already added. A repeated
                ' keyword without "[]" makes Add throw.
                If TempKeyword.EndsWith("[]") Then TempKeyword = TempKeyword.Insert(TempKeyword.Length - 1, TempData.Count.ToString)
                TempData.Add(TempKeyword, TempSIIData.Value)
            End If
        Next

        Return TempData
    End Function


    Private Function GetLinesFromText(ByVal TempText As String) As List(Of String)
        Dim TempLines As New List(Of String)
        If TempText <> "" Then
            TempText = TempText.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)
            ' CRLF, then any lone LF, becomes one CR before the split on CR.
            TempLines = TempText.Split(vbCr).ToList
        End If
        ' Empty text gives an empty list.
        Return TempLines
    End Function

    Private Function FindDataByKeyword(ByVal TempKeyword As String) As ClassSCSSIILineData
        Dim TempData As ClassSCSSIILineData = Nothing

        For Each TempLineData In Data
            If TempLineData.LineType = ClassSCSSIILineData.ELineType.Data Then
                ' Only the stored keyword is lowercased, so the caller must pass the full keyword,
                ' class prefix included, in lowercase. The loop does not stop, so the last match
                ' wins.
                If TempLineData.Keyword.ToLower = TempKeyword Then
                    TempData = TempLineData
                End If
            End If
        Next

        Return TempData
    End Function

    Private Function GetDataFromLine(ByVal TempClassName As String, ByVal TempLine As String) As ClassSCSSIILineData
        Dim TempSIIData As New ClassSCSSIILineData

        Dim TempKeyword = GetKeyword(TempClassName, TempLine)
        Dim TempValue = GetValue(TempLine)

        ' Comments and lines without a colon have no keyword and become NoData lines that only
        ' keep their raw text.
        If TempKeyword <> "" Then
            TempSIIData.LineType = ClassSCSSIILineData.ELineType.Data
            TempSIIData.Keyword = TempKeyword
            TempSIIData.Value = TempValue
        Else
            TempSIIData.LineType = ClassSCSSIILineData.ELineType.NoData
        End If

        TempSIIData.LineClass = TempClassName
        TempSIIData.RawLine = TempLine

        Return TempSIIData
    End Function


    Private Function GetKeyword(ByVal TempClassName As String, ByVal TempLine As String) As String
        Dim TempKeyword As String = ""
        If TempLine.Contains(":") Then
            'Reomove indentation
            While TempLine.StartsWith(vbTab) Or TempLine.StartsWith(" ")
                TempLine = TempLine.Substring(1)
            End While
            'Is it a comment?
            If TempLine.StartsWith("#") = False And TempLine.StartsWith("/") = False Then
                TempLine = TempLine.Substring(0, TempLine.IndexOf(":"))
                If TempClassName = "" Then
                    TempKeyword = TempLine
                Else
                    TempKeyword = TempClassName & "." & TempLine
                End If
            End If
        End If
        Return TempKeyword
    End Function


    Private Function GetValue(ByVal TempLine As String) As String
        Dim TempValue As String = ""

        If TempLine.Contains(":") Then
            TempLine = TempLine.Substring(TempLine.IndexOf(":") + 1)

            While TempLine.StartsWith(vbTab) Or TempLine.StartsWith(" ")
                TempLine = TempLine.Substring(1)
            End While

            'Potential end comment
            If TempLine.StartsWith(Chr(34)) Then
                TempLine = TempLine.Substring(1, TempLine.Length - 1)
                If TempLine.Contains(Chr(34)) Then
                    TempValue = TempLine.Substring(0, TempLine.IndexOf(CChar(Chr(34))))
                Else
                    TempValue = TempLine
                End If
            Else
                ' An unquoted value stops at the first space or tab, so "1200 # kg" gives 1200.
                ' Setting the index past the end ends the loop.
                For TempIndex = 0 To TempLine.Length - 1
                    Dim TempChar = TempLine.Substring(TempIndex, 1)
                    If TempChar <> " " And TempChar <> vbTab Then
                        TempValue &= TempLine.Substring(TempIndex, 1)
                    Else
                        TempIndex = TempLine.Length + 1
                    End If
                Next
            End If

        End If
        Return TempValue
    End Function

    Private Function GetClassName(ByVal TempLine As String) As String
        Dim TempClassName As String = ""
        ' For example, "truck_data : my.truck {" gives "my.truck {" here and then "my.truck". This
        ' needs " : " with spaces around the colon and one character before "{".
        TempClassName = TempLine.Substring(TempLine.IndexOf(" : ") + 2).Trim
        TempClassName = TempClassName.Substring(0, TempClassName.IndexOf("{") - 1)
        Return TempClassName
    End Function

End Class

''' <summary>
''' One parsed SII line, whose keyword carries the enclosing class name as a prefix.
''' </summary>
Public Class ClassSCSSIILineData
    Public Keyword As String = ""
    Public Value As String = ""
    Public LineClass As String = ""
    Public LineType As ELineType = ELineType.NoData
    Public RawLine As String = ""
    Public Modified As Boolean = False

    Public Enum ELineType
        NoData = 0
        Data = 1
    End Enum

    Public ReadOnly Property RawLineModified() As String
        Get
            Return GetModifiedRawLine()
        End Get
    End Property

    Public ReadOnly Property KeywordWithoutClass() As String
        Get
            Return GetKeywordWithoutClass()
        End Get
    End Property

    Private Function GetModifiedRawLine() As String
        Dim TempLine = Me.RawLine
        If Modified Then
            ' A modified line is rewritten without indentation or quotes, and the old text is kept
            ' as a trailing comment. For example, "\tmass: 1200" set to 1500 becomes "mass: 1500 #
            ' ---- Original Line: \tmass: 1200".
            TempLine = KeywordWithoutClass & ": " & Value & " # ---- Original Line: " & RawLine
        End If
        Return TempLine
    End Function


    Private Function GetKeywordWithoutClass() As String
        Dim TempKeyword = Keyword
        ' Removes the class name and its dot, so "my.truck.mass" with class "my.truck" gives
        ' "mass".
        If LineClass <> "" Then TempKeyword = TempKeyword.Substring(LineClass.Length + 1)
        Return TempKeyword
    End Function

End Class
